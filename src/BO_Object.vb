Imports System.Data

''' <summary>
''' The objects of the site's menus: tblObjectMst, and tblObjectDtl, the action types mapped to
''' each object. Both tables share this object's connection and transaction.
''' </summary>
Public Class BO_Object
    Inherits BO_Base

    ''' <summary>
    ''' Both tables are built with this object as owner, so they share one Connection and
    ''' Transaction: a transaction set here covers writes to the master and to the mapping alike.
    ''' </summary>
    Public ReadOnly ST_tblObjectMst As ST_tblObjectMstDataTable
    Public ReadOnly ST_tblObjectDtl As ST_tblObjectDtlDataTable

    Public Sub New()
        ST_tblObjectMst = New ST_tblObjectMstDataTable(Me)
        ST_tblObjectDtl = New ST_tblObjectDtlDataTable(Me)
    End Sub

    Public Class ST_tblObjectMstDataTable
        ''' <summary>
        ''' Columns and Values are kept in the same order, the nth column taking $n; InsertRow and
        ''' UpdateRow pass their arguments in that order, so a new column goes into both constants
        ''' and both argument lists, and UpdateRow's key placeholder moves up.
        ''' </summary>
        Private Const Columns As String = "ObjectID, ObjectTitle, ObjectName, ParentObjectID, AssemblyName, RecordType, ObjectType, IsActive, Extra1, Description, Extra2, Extra3, Extra4, Extra5, OrderNo, SubOrderNo, IsFront, IsStatic, ObjectImage, PageTitle, MetaDescription, PageKeyword"
        Private Const Values As String = "$1, $2, $3, $4, $5, $6, $7, $8, $9, $10, $11, $12, $13, $14, $15, $16, $17, $18, $19, $20, $21, $22"
        Private ReadOnly BO As BO_Object

        ''' <summary>
        ''' Made by the list's ObjectDataSource: works on a connection of its own.
        ''' </summary>
        Public Sub New()
            ' A BO_Object of its own, so this table sees no other instance's transaction and Run
            ' opens and closes the connection for each call.
            Me.New(New BO_Object)
        End Sub

        Friend Sub New(ByVal owner As BO_Object)
            BO = owner
        End Sub

        ''' <summary>
        ''' SELECT * returns PostgreSQL's lower-cased column names, unlike the quoted aliases of the
        ''' other queries; DataRow lookup by name still finds them because it falls back to a
        ''' case-insensitive match.
        ''' </summary>
        Public Function GetDatabyKey(ByVal ObjectID As Long) As DataTable
            Return BO.Fill("SELECT * FROM tblObjectMst WHERE ObjectID = $1", ObjectID)
        End Function

        ''' <summary>
        ''' The parent objects (RecordType "C") of the front menu.
        ''' </summary>
        Public Function GetParentDataFront() As DataTable
            ' IsFront is a boolean column used as the whole condition; ObjectID ends the order so
            ' rows with equal OrderNo and SubOrderNo still come out in a fixed order.
            Return BO.Fill("SELECT ObjectID AS ""ObjectID"", ObjectTitle AS ""ObjectTitle"" FROM tblObjectMst WHERE RecordType = 'C' AND IsFront ORDER BY OrderNo, SubOrderNo, ObjectID")
        End Function

        ''' <summary>
        ''' The objects of the static and of the front menu, for the list.
        ''' </summary>
        Public Function GetDataByStaticAndFrontMenu() As DataTable
            ' An object in either menu is listed once; one in neither is left out.
            Return BO.Fill("SELECT ObjectID AS ""ObjectID"", ObjectTitle AS ""ObjectTitle"", ObjectName AS ""ObjectName"", IsActive AS ""IsActive"" FROM tblObjectMst WHERE IsStatic OR IsFront ORDER BY OrderNo, SubOrderNo, ObjectID")
        End Function

        Public Function GetNewID() As Long
            ' COALESCE turns the empty table's NULL maximum into 0, giving 1; otherwise the
            ' highest ID plus one, e.g. 41 gives 42, with lower gaps never reused. The read runs
            ' in this object's transaction, so an uncommitted insert there already counts.
            Return CLng(BO.Fill("SELECT COALESCE(MAX(ObjectID), 0) + 1 FROM tblObjectMst").Rows(0)(0))
        End Function

        Public Sub InsertRow(ByVal ObjectID As Long, ByVal ObjectTitle As String, ByVal ObjectName As String, ByVal ParentObjectID As Long, ByVal AssemblyName As String, ByVal RecordType As String, ByVal ObjectType As String, ByVal IsActive As Boolean, ByVal Extra1 As String, ByVal Description As String, ByVal Extra2 As String, ByVal Extra3 As String, ByVal Extra4 As Long, ByVal Extra5 As String, ByVal OrderNo As Integer, ByVal SubOrderNo As Integer, ByVal IsFront As Boolean, ByVal IsStatic As Boolean, ByVal ObjectImage As String, ByVal PageTitle As String, ByVal MetaDescription As String, ByVal PageKeyword As String)
            BO.Execute("INSERT INTO tblObjectMst (" & Columns & ") VALUES (" & Values & ")", ObjectID, ObjectTitle, ObjectName, ParentObjectID, AssemblyName, RecordType, ObjectType, IsActive, Extra1, Description, Extra2, Extra3, Extra4, Extra5, OrderNo, SubOrderNo, IsFront, IsStatic, ObjectImage, PageTitle, MetaDescription, PageKeyword)
        End Sub

        Public Sub UpdateRow(ByVal ObjectID As Long, ByVal ObjectTitle As String, ByVal ObjectName As String, ByVal ParentObjectID As Long, ByVal AssemblyName As String, ByVal RecordType As String, ByVal ObjectType As String, ByVal IsActive As Boolean, ByVal Extra1 As String, ByVal Description As String, ByVal Extra2 As String, ByVal Extra3 As String, ByVal Extra4 As Long, ByVal Extra5 As String, ByVal OrderNo As Integer, ByVal SubOrderNo As Integer, ByVal IsFront As Boolean, ByVal IsStatic As Boolean, ByVal ObjectImage As String, ByVal PageTitle As String, ByVal MetaDescription As String, ByVal PageKeyword As String, ByVal Original_ObjectID As Long)
            ' The row-constructor SET overwrites all 22 columns, ObjectID among them, so the key
            ' itself can change; $23, Original_ObjectID, finds the row, and callers must pass the
            ' stored value of every field they leave alone.
            BO.Execute("UPDATE tblObjectMst SET (" & Columns & ") = (" & Values & ") WHERE ObjectID = $23", ObjectID, ObjectTitle, ObjectName, ParentObjectID, AssemblyName, RecordType, ObjectType, IsActive, Extra1, Description, Extra2, Extra3, Extra4, Extra5, OrderNo, SubOrderNo, IsFront, IsStatic, ObjectImage, PageTitle, MetaDescription, PageKeyword, Original_ObjectID)
        End Sub

        Public Sub DeleteRow(ByVal ObjectID As Long)
            ' Removes only the master row; the object's mapping rows go through
            ' ST_tblObjectDtl.DeleteRowByObjectID.
            BO.Execute("DELETE FROM tblObjectMst WHERE ObjectID = $1", ObjectID)
        End Sub
    End Class

    Public Class ST_tblObjectDtlDataTable
        Private ReadOnly BO As BO_Object

        Friend Sub New(ByVal owner As BO_Object)
            BO = owner
        End Sub

        ''' <summary>
        ''' The action types mapped to the object, each with IsInclude = 1.
        ''' </summary>
        Public Function GetDataForMapping(ByVal ObjectID As Long) As DataTable
            ' The inner join drops any mapping row whose action type is missing. IsInclude is cast
            ' to bigint as in the action-type list, so a DataTable keyed on ActionTypeID can merge
            ' this over that list and turn the mapped types' 0 into 1.
            Return BO.Fill("SELECT d.ActionTypeID AS ""ActionTypeID"", a.ActionTypeTitle AS ""ActionTypeTitle"", 1::bigint AS ""IsInclude"" FROM tblObjectDtl d JOIN tblActionType a ON a.ActionTypeID = d.ActionTypeID WHERE d.ObjectID = $1 ORDER BY d.ActionTypeID", ObjectID)
        End Function

        Public Sub DeleteRowByObjectID(ByVal ObjectID As Long)
            BO.Execute("DELETE FROM tblObjectDtl WHERE ObjectID = $1", ObjectID)
        End Sub

        Public Function GetNewID() As Long
            ' Same scheme as the master's GetNewID, over ObjectDtlID: an empty table gives 1, a
            ' highest ID of 9 gives 10.
            Return CLng(BO.Fill("SELECT COALESCE(MAX(ObjectDtlID), 0) + 1 FROM tblObjectDtl").Rows(0)(0))
        End Function

        Public Sub InsertRow(ByVal ObjectDtlID As Long, ByVal ActionTypeID As Long, ByVal ObjectID As Long)
            ' Arguments come as ObjectDtlID, ActionTypeID, ObjectID: InsertRow(9, 1, 41) maps
            ' action type 1 to object 41.
            BO.Execute("INSERT INTO tblObjectDtl (ObjectDtlID, ActionTypeID, ObjectID) VALUES ($1, $2, $3)", ObjectDtlID, ActionTypeID, ObjectID)
        End Sub
    End Class
End Class
