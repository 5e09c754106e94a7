Imports System.Data

''' <summary>
''' The action types that an object can be mapped to (tblActionType).
''' </summary>
Public Class BO_ActionType
    Inherits BO_Base

    Public ReadOnly ST_tblActionType As ST_tblActionTypeDataTable

    Public Sub New()
        ST_tblActionType = New ST_tblActionTypeDataTable(Me)
    End Sub

    Public Class ST_tblActionTypeDataTable
        Private ReadOnly BO As BO_ActionType

        Friend Sub New(ByVal owner As BO_ActionType)
            BO = owner
        End Sub

        ''' <summary>
        ''' Every action type, with IsInclude = 0.
        ''' </summary>
        Public Function GetDatabyForMapping() As DataTable
            Return BO.Fill("SELECT ActionTypeID AS ""ActionTypeID"", ActionTypeTitle AS ""ActionTypeTitle"", 0::bigint AS ""IsInclude"" FROM tblActionType ORDER BY ActionTypeID")
        End Function
    End Class
End Class
