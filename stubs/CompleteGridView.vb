' Stand-in for SolvaLin.Web.UI.WebControls.CompleteGridView, the maker's grid, which is not to be
' had: the page uses only GridView members, so it is a GridView.
Imports System.Web.UI.WebControls

Namespace SolvaLin.Web.UI.WebControls
    Public Class CompleteGridView
        Inherits GridView
    End Class
End Namespace
