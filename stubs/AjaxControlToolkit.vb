' Stand-ins for the two AjaxControlToolkit controls that the page uses; NuGet serves no
' AjaxControlToolkit here. Editor: an editable text area for HTML whose text is encoded in the
' browser on submit and decoded on the server, so that it passes request validation.
' ConfirmButtonExtender: has the browser confirm before its target control posts.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace AjaxControlToolkit.HTMLEditor
    Public Class Editor
        Inherits WebControl
        Implements IPostBackDataHandler

        Public Property Content() As String
            Get
                Return If(CStr(ViewState("Content")), "")
            End Get
            Set(ByVal value As String)
                ViewState("Content") = value
            End Set
        End Property

        Protected Overrides ReadOnly Property TagKey() As HtmlTextWriterTag
            Get
                Return HtmlTextWriterTag.Div
            End Get
        End Property

        Protected Overrides Sub OnPreRender(ByVal e As EventArgs)
            MyBase.OnPreRender(e)
            Page.ClientScript.RegisterOnSubmitStatement(Me.GetType(), ClientID, String.Format( _
                "document.getElementById('{0}_value').value = encodeURIComponent(document.getElementById('{0}_text').value);", ClientID))
        End Sub

        Protected Overrides Sub RenderContents(ByVal writer As HtmlTextWriter)
            writer.Write("<textarea id=""{0}_text"" style=""width: 100%; height: 100%"">{1}</textarea>", ClientID, HttpUtility.HtmlEncode(Content))
            writer.Write("<input type=""hidden"" id=""{0}_value"" name=""{1}"" value=""{2}"" />", ClientID, UniqueID, HttpUtility.HtmlAttributeEncode(HttpUtility.UrlEncode(Content)))
        End Sub

        Public Function LoadPostData(ByVal postDataKey As String, ByVal postCollection As System.Collections.Specialized.NameValueCollection) As Boolean Implements IPostBackDataHandler.LoadPostData
            Content = HttpUtility.UrlDecode(postCollection(postDataKey))
            Return False
        End Function

        Public Sub RaisePostDataChangedEvent() Implements IPostBackDataHandler.RaisePostDataChangedEvent
        End Sub
    End Class
End Namespace

Namespace AjaxControlToolkit
    Public Class ConfirmButtonExtender
        Inherits Control

        Public Property TargetControlID() As String
        Public Property ConfirmText() As String

        Protected Overrides Sub OnPreRender(ByVal e As EventArgs)
            MyBase.OnPreRender(e)
            Dim target As Object = NamingContainer.FindControl(TargetControlID)
            target.OnClientClick = "return confirm('" & HttpUtility.JavaScriptStringEncode(ConfirmText) & "');"
        End Sub
    End Class
End Namespace
