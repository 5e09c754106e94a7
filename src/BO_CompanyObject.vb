Imports System.Data

''' <summary>
''' Which company each object belongs to (CompanyObject).
''' </summary>
Public Class BO_CompanyObject
    Inherits BO_Base

    ''' <summary>
    ''' Built with this object as owner, so its queries run on this object's Connection and, when
    ''' one is set, its Transaction.
    ''' </summary>
    Public ReadOnly ST_CompanyObject As ST_CompanyObjectDataTable

    Public Sub New()
        ST_CompanyObject = New ST_CompanyObjectDataTable(Me)
    End Sub

    Public Class ST_CompanyObjectDataTable
        Private ReadOnly BO As BO_CompanyObject

        Friend Sub New(ByVal owner As BO_CompanyObject)
            BO = owner
        End Sub

        ''' <summary>
        ''' Zero rows means the pair is not linked yet; callers test the row count to choose between
        ''' InsertRow and UpdateRow.
        ''' </summary>
        Public Function GetDatabyKey(ByVal CompanyID As Integer, ByVal ObjectID As Long) As DataTable
            Return BO.Fill("SELECT * FROM CompanyObject WHERE CompanyID = $1 AND ObjectID = $2", CompanyID, ObjectID)
        End Function

        Public Sub InsertRow(ByVal CompanyID As Integer, ByVal ObjectID As Long)
            BO.Execute("INSERT INTO CompanyObject (CompanyID, ObjectID) VALUES ($1, $2)", CompanyID, ObjectID)
        End Sub

        ''' <summary>
        ''' The new pair goes to $1 and $2 and the stored pair to $3 and $4, so a link can move to
        ''' another company, e.g. (2, 5) replacing (1, 5); when no row matches, nothing changes.
        ''' </summary>
        Public Sub UpdateRow(ByVal CompanyID As Integer, ByVal ObjectID As Long, ByVal Original_CompanyID As Integer, ByVal Original_ObjectID As Long)
            BO.Execute("UPDATE CompanyObject SET CompanyID = $1, ObjectID = $2 WHERE CompanyID = $3 AND ObjectID = $4", CompanyID, ObjectID, Original_CompanyID, Original_ObjectID)
        End Sub
    End Class
End Class
