' The tests share one database and one served page: they run one at a time.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>
