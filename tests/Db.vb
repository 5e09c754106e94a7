Imports System.Data
Imports Npgsql

''' <summary>
''' The tests' own reach into the page's database (web.config's connection string, in App.config).
''' </summary>
Public Module Db
    Public Function Query(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
        Dim dt As New DataTable
        Using cn As New NpgsqlConnection(System.Configuration.ConfigurationManager.ConnectionStrings("ObjectEntry").ConnectionString)
            Dim cmd As New NpgsqlCommand(sql, cn)
            For Each value As Object In values
                cmd.Parameters.Add(New NpgsqlParameter With {.Value = value})
            Next
            Call New NpgsqlDataAdapter(cmd).Fill(dt)
        End Using
        Return dt
    End Function

    ''' <summary>
    ''' Empties the tables that the page writes; the seeded action types stay.
    ''' </summary>
    Public Sub Reset()
        Query("TRUNCATE tblObjectDtl, tblObjectMst, CompanyObject")
    End Sub

    Public Sub AddObject(ByVal id As Long, ByVal title As String, ByVal recordType As String, ByVal isFront As Boolean, ByVal isStatic As Boolean, Optional ByVal orderNo As Integer = 0)
        Query("INSERT INTO tblObjectMst (ObjectID, ObjectTitle, ObjectName, ParentObjectID, AssemblyName, RecordType, ObjectType, IsActive, OrderNo, SubOrderNo, IsFront, IsStatic) " &
              "VALUES ($1, $2, $2, 0, '', $3, 'F', true, $4, 0, $5, $6)", id, title, recordType, orderNo, isFront, isStatic)
    End Sub
End Module
