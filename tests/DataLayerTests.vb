Imports Xunit

''' <summary>
''' The data classes on PostgreSQL, called as the page calls them.
''' </summary>
Public Class DataLayerTests
    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts from empty object tables,
    ''' with the seeded action types kept.
    ''' </summary>
    Public Sub New()
        Db.Reset()
    End Sub

    ''' <summary>
    ''' Fills the columns these tests don't check with empty strings, zeros, ObjectType F and
    ''' IsActive True; the title serves as the name too.
    ''' </summary>
    Private Shared Sub Insert(ByVal bo As BO_Object, ByVal id As Long, ByVal title As String, ByVal recordType As String, ByVal isFront As Boolean, ByVal isStatic As Boolean, Optional ByVal orderNo As Integer = 0)
        bo.ST_tblObjectMst.InsertRow(id, title, title, 0L, "", recordType, "F", True, "", "", "", "", 0L, "", orderNo, 0, isFront, isStatic, "", "", "", "")
    End Sub

    ''' <summary>
    ''' One string per row, the named columns joined by spaces, e.g. "1 Front parent".
    ''' </summary>
    Private Shared Function Rows(ByVal dt As DataTable, ByVal ParamArray columns() As String) As String()
        Return (From r As DataRow In dt.Rows Select String.Join(" ", From c In columns Select CStr(r(c)))).ToArray()
    End Function

    ''' <summary>
    ''' Empty tables give 1 for both IDs; after master 41 and detail 9, the next IDs are 42 and 10.
    ''' </summary>
    <Fact> Public Sub NewIDsStartAtOneAndFollowTheHighest()
        Dim bo As New BO_Object
        Assert.Equal(1L, bo.ST_tblObjectMst.GetNewID())
        Assert.Equal(1L, bo.ST_tblObjectDtl.GetNewID())
        Insert(bo, 41, "A", "C", True, False)
        bo.ST_tblObjectDtl.InsertRow(9, 1, 41)
        Assert.Equal(42L, bo.ST_tblObjectMst.GetNewID())
        Assert.Equal(10L, bo.ST_tblObjectDtl.GetNewID())
    End Sub

    <Fact> Public Sub ParentsComeFromTheFrontMenuAndTheListFromTheFrontAndStaticMenus()
        Dim bo As New BO_Object
        Insert(bo, 1, "Front parent", "C", True, False, 2)
        Insert(bo, 2, "Front child", "D", True, False, 1)
        Insert(bo, 3, "Static parent", "C", False, True, 3)
        Insert(bo, 4, "Neither", "C", False, False, 0)
        ' Only object 1 is both record type C and front: 2 is D, 3 is static only, 4 is in neither
        ' menu.
        Assert.Equal({"1 Front parent"}, Rows(bo.ST_tblObjectMst.GetParentDataFront(), "ObjectID", "ObjectTitle"))
        ' As the list's ObjectDataSource makes it: by its type name, with no arguments.
        Dim list As Object = Activator.CreateInstance(GetType(BO_Object).Assembly.GetType("BO_Object+ST_tblObjectMstDataTable"))
        ' The list orders by OrderNo 1, 2, 3, so object 2 comes first and object 4 is left out.
        ' The calls on list go through late binding.
        Assert.Equal({"2 Front child Front child True", "1 Front parent Front parent True", "3 Static parent Static parent True"},
                     Rows(list.GetDataByStaticAndFrontMenu(), "ObjectID", "ObjectTitle", "ObjectName", "IsActive"))
    End Sub

    <Fact> Public Sub TheMappingMergesAsDisplayDetailMergesItAndIsDeletedByObject()
        Dim bo As New BO_Object
        Insert(bo, 1, "A", "C", True, False)
        Insert(bo, 2, "B", "C", True, False)
        bo.ST_tblObjectDtl.InsertRow(1, 2, 1)
        bo.ST_tblObjectDtl.InsertRow(2, 3, 2)
        Dim merged As New DataTable
        merged.Columns.Add("ActionTypeID", GetType(Long))
        merged.Columns.Add("ActionTypeTitle", GetType(String))
        merged.Columns.Add("IsInclude", GetType(Long))
        ' Keyed on ActionTypeID, so Merge overwrites a row with the same key: the mapping's
        ' IsInclude 1 for action type 2 replaces the list's 0, while object 2's mapping to type 3
        ' is never read.
        merged.PrimaryKey = {merged.Columns("ActionTypeID")}
        merged.Merge(New BO_ActionType().ST_tblActionType.GetDatabyForMapping())
        merged.Merge(bo.ST_tblObjectDtl.GetDataForMapping(1))
        Assert.Equal({"1 Add 0", "2 Edit 1", "3 Delete 0", "4 View 0"}, Rows(merged, "ActionTypeID", "ActionTypeTitle", "IsInclude"))

        ' Only object 1's rows go; object 2's mapping to action type 3 stays.
        bo.ST_tblObjectDtl.DeleteRowByObjectID(1)
        Assert.Empty(bo.ST_tblObjectDtl.GetDataForMapping(1).Rows)
        Assert.Equal({"3 Delete 1"}, Rows(bo.ST_tblObjectDtl.GetDataForMapping(2), "ActionTypeID", "ActionTypeTitle", "IsInclude"))
    End Sub

    <Fact> Public Sub ARolledBackTransactionLeavesNothingBehind()
        Dim bo As New BO_Object
        ' Opening the connection first keeps Run from opening and closing it, and setting
        ' Transaction enlists every command of both tables in it.
        bo.Connection.Open()
        bo.Transaction = bo.Connection.BeginTransaction()
        Insert(bo, 1, "A", "C", True, False)
        bo.ST_tblObjectDtl.InsertRow(1, 2, 1)
        ' The uncommitted insert of ID 1 is already visible inside the transaction.
        Assert.Equal(2L, bo.ST_tblObjectMst.GetNewID())
        bo.Transaction.Rollback()
        bo.Connection.Close()
        ' Db.Query reads on its own connection, so it sees only committed rows.
        Assert.Empty(Db.Query("SELECT * FROM tblObjectMst").Rows)
        Assert.Empty(Db.Query("SELECT * FROM tblObjectDtl").Rows)
    End Sub

    <Fact> Public Sub TheCompanyLinkIsInsertedOnceAndUpdatedAfter()
        Dim bo As New BO_CompanyObject
        ' Company 1 twice: the first pass inserts the link, the second finds it and updates it to
        ' the same values, leaving one row.
        For Each companyID As Integer In {1, 1}
            If bo.ST_CompanyObject.GetDatabyKey(companyID, 5L).Rows.Count > 0 Then
                bo.ST_CompanyObject.UpdateRow(companyID, 5L, companyID, 5L)
            Else
                bo.ST_CompanyObject.InsertRow(companyID, 5L)
            End If
        Next
        Assert.Equal({"1 5"}, Rows(Db.Query("SELECT CompanyID, ObjectID FROM CompanyObject"), "CompanyID", "ObjectID"))
        ' The original pair (1, 5) in the WHERE clause lets the update move the link to company 2.
        bo.ST_CompanyObject.UpdateRow(2, 5L, 1, 5L)
        Assert.Equal({"2 5"}, Rows(Db.Query("SELECT CompanyID, ObjectID FROM CompanyObject"), "CompanyID", "ObjectID"))
    End Sub
End Class
