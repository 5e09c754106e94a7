''' <summary>
''' The control panel's base page. The Object Entry page calls none of its members; it keeps its
''' state in Session, which ASP.NET gives only to a page that requires it.
''' </summary>
Public Class HRAPage
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState
End Class
