' Stand-in for Smart.Controls.SmartNumberBox, the maker's number box, which is not to be had:
' a TextBox for numbers. (Mono's TextBox loses its value in TextBoxMode.Number, so it stays a
' plain text box.)
Imports System.Web.UI.WebControls

Namespace Smart.Controls
    Public Class SmartNumberBox
        Inherits TextBox
    End Class
End Namespace
