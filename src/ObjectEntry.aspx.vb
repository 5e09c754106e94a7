Imports System.Data
Imports System.Data.SqlClient
Imports System.Web.UI
Imports System.Web.UI.WebControls


Partial Public Class ObjectEntry
    Inherits HRAPage
    Private lblMasterErrorLabel As Label
    ''' <summary>
    ''' Holds its own connection and transaction, separate from BOMain's, opened and committed in
    ''' btnInsert_Click and written through SaveCompanyObject.
    ''' </summary>
    Dim boCompanyObject As New BO_CompanyObject
    ''' <summary>
    ''' Serves both the object master table and its action-type detail table; btnInsert_Click and
    ''' gvwList_RowDeleting open its connection and start a transaction before any writes through
    ''' it.
    ''' </summary>
    Dim BOMain As New BO_Object
    ''' <summary>
    ''' Set only on the first request in edit mode and read by Display right after; as a plain field
    ''' it holds no value on later postbacks.
    ''' </summary>
    Private lngObjectID As Long


#Region "Event Handlers"


    ''' <summary>
    ''' ASP.NET accepts a Theme change only during PreInit, so the theme cannot be set in Page_Load.
    ''' </summary>
    Protected Sub Page_PreInit(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.PreInit
        Me.Page.Theme = clsSmartUtility.GetCPTheme
    End Sub
    ''' <summary>
    ''' A query string Id selects edit mode, otherwise add mode; hidFormMode records the choice so
    ''' later postbacks keep it. Controls are filled only on the first request, and postbacks keep
    ''' the user's values from view state.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Call InitForm()
            If Not (Me.Request.QueryString("Id") Is Nothing) Then
                If Not Me.IsPostBack Then
                    hidFormMode.Value = "Edit"
                    ' A non-numeric Id makes CLng throw, and the message ends up in lblError.
                    lngObjectID = CLng(Me.Request.QueryString("ID"))
                    txtObjectID.Enabled = False
                    ' The parent list must be filled before Display sets ddlParent.SelectedValue,
                    ' or the stored parent could not be selected.
                    Call FillParentObject()
                    Call Display()
                    ' Runs after Display because in edit mode DisplayDetail reads the object ID
                    ' that Display has just put into txtObjectID.
                    Call DisplayDetail()
                End If
            Else
                If Not Me.IsPostBack Then
                    hidFormMode.Value = "Add"
                    txtObjectID.Text = "Auto"
                    Call FillParentObject()
                    Call Display()
                    Call DisplayDetail()
                End If
            End If
        Catch ex As Exception
            lblError.Text = ex.Message
        End Try
    End Sub
#End Region


#Region "User defined functions"
    Private Sub InitForm()
        rowActionType.Visible = False
    End Sub

#Region "Form Display"
    ''' <summary>
    ''' In edit mode it reads the row for lngObjectID and assumes at least one row exists; an empty
    ''' result makes Rows(0) throw, and Page_Load's handler shows the message.
    ''' </summary>
    Private Sub Display()


        If hidFormMode.Value.ToUpper = "ADD" Then
            pnlForm.GroupingText = "Add Object"
        Else
            pnlForm.GroupingText = "Update Object"
            Dim dt As New DataTable
            dt.Merge(BOMain.ST_tblObjectMst.GetDatabyKey(lngObjectID))
            txtObjectID.Text = dt.Rows(0).Item("ObjectID").ToString
            txtObjectName.Text = dt.Rows(0).Item("ObjectName").ToString
            txtObjectTitle.Text = dt.Rows(0).Item("ObjectTitle").ToString
            txtAssemblyName.Text = dt.Rows(0).Item("AssemblyName").ToString
            ' Setting SelectedValue to a value that is not among the list items throws, so each
            ' stored RecordType, ParentObjectID and ObjectType must match an item.
            ddlRecordType.SelectedValue = dt.Rows(0).Item("RecordType").ToString
            ddlParent.SelectedValue = dt.Rows(0).Item("ParentObjectID").ToString


            ' Convert.ToBoolean and CStr throw on DBNull, so these columns must hold values for
            ' the form to load.
            chkIsActive.Checked = Convert.ToBoolean(dt.Rows(0).Item("IsActive"))
            chkIsFront.Checked = Convert.ToBoolean(dt.Rows(0).Item("IsFront"))
            txtOrderNo.Text = CStr(dt.Rows(0).Item("OrderNo"))
            txtSubOrderNo.Text = CStr(dt.Rows(0).Item("SubOrderNo"))
            ddlObjectType.SelectedValue = dt.Rows(0).Item("ObjectType").ToString
            ' Keeps the stored image name so that SaveMaster can reuse it when an update posts no
            ' new file.
            hidImage.Value = dt.Rows(0).Item("ObjectImage").ToString
            chkIsStatic.Checked = Convert.ToBoolean(dt.Rows(0).Item("IsStatic"))

            txtPageContents.Content = dt.Rows(0).Item("Description").ToString
            txtPageTitle.Text = dt.Rows(0).Item("pagetitle").ToString
            txtMetaDescription.Text = dt.Rows(0).Item("MetaDescription").ToString
            txtPageKeywords.Text = dt.Rows(0).Item("PageKeyword").ToString

        End If
    End Sub


    ''' <summary>
    ''' Builds the action-type grid with its include flags. Because ActionTypeID is the primary key,
    ''' the edit-mode merge updates matching rows and does not add duplicates: if the mapping
    ''' returns action type 5 with IsInclude 1, the existing row 5 takes that value.
    ''' </summary>
    Private Sub DisplayDetail()

        Dim BO As New BO_ActionType
        Dim dtTemp As DataTable = CreateDetailDatatable()
        dtTemp.Merge(BO.ST_tblActionType.GetDatabyForMapping())
        If hidFormMode.Value = "Edit" Then
            Dim ObjectID As Long = CLng(txtObjectID.Text)
            dtTemp.Merge(BOMain.ST_tblObjectDtl.GetDataForMapping(ObjectID))
        End If

        gvwChild.DataSource = dtTemp
        gvwChild.DataBind()
    End Sub

    ''' <summary>
    ''' The key set here is what lets DisplayDetail's second Merge match rows by ActionTypeID.
    ''' </summary>
    Private Function CreateDetailDatatable() As DataTable
        Dim dtDetail As New DataTable
        dtDetail.Columns.Clear()
        dtDetail.Columns.Add("ActionTypeID", GetType(Long))
        dtDetail.Columns.Add("ActionTypeTitle", GetType(String))
        dtDetail.Columns.Add("IsInclude", GetType(Long))

        Dim dcColumns(0) As DataColumn
        dcColumns(0) = dtDetail.Columns("ActionTypeID")
        dtDetail.PrimaryKey = dcColumns

        Return dtDetail
    End Function
#End Region

    Protected Sub btnCancel_Click(ByVal sender As Object, _
        ByVal e As System.EventArgs)
        ' Reloading without an ID opens the page again in add mode with empty fields.
        Response.Redirect("ObjectEntry.aspx")
    End Sub

    ''' <summary>
    ''' Master, detail and company-object writes run in that order, so SaveDetail and
    ''' SaveCompanyObject see the ID that SaveMaster has put in txtObjectID.
    ''' </summary>
    Protected Sub btnInsert_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Try
            BOMain.Connection.Open()
            BOMain.Transaction = BOMain.Connection.BeginTransaction()

            boCompanyObject.Connection.Open()
            boCompanyObject.Transaction = boCompanyObject.Connection.BeginTransaction()

            If FormValidate() = True Then
                Call SaveMaster()
                Call SaveDetail()
                Call SaveCompanyObject()
                BOMain.Transaction.Commit()
                boCompanyObject.Transaction.Commit()

                ' The success message goes through Session because the redirect below discards
                ' this page.
                Session("TranStatus") = "Data saved successfully!"

                If BOMain.Connection.State = ConnectionState.Open Then BOMain.Connection.Close()
                If boCompanyObject.Connection.State = ConnectionState.Open Then boCompanyObject.Connection.Close()
                Me.Session("ReturnPage") = "ObjectEntry.aspx"
            End If
        Catch ex As Exception
            ' Dispose rolls back a transaction still pending and passes over one already committed.
            If BOMain.Connection.State = ConnectionState.Open Then BOMain.Transaction.Dispose()
            If BOMain.Connection.State = ConnectionState.Open Then BOMain.Connection.Close()

            If boCompanyObject.Connection.State = ConnectionState.Open Then boCompanyObject.Transaction.Dispose()
            If boCompanyObject.Connection.State = ConnectionState.Open Then boCompanyObject.Connection.Close()
            ' Exits before the redirect, so the user's entries stay on the form along with the
            ' error.
            Session("TranStatus") = "Failed to save Data!"
            Me.Session("ReturnPage") = "ObjectEntry.aspx"
            lblError.Text = CStr(Session("TranStatus"))
            Exit Sub
        End Try
        ' Reached only when no exception occurred; the reload shows an empty add form.
        Response.Redirect("ObjectEntry.aspx")
    End Sub

    Private Function FormValidate() As Boolean
        Dim valid As Boolean = True
        Return valid
    End Function
    Private Sub FillParentObject()
        Dim BO As New BO_Object
        ddlParent.Items.Clear()
        ' The value "0" stands for no parent, and SaveMaster passes it through CLng as the parent
        ' ID.
        ddlParent.Items.Add(New ListItem("Select", "0"))
        Dim dt As DataTable = BO.ST_tblObjectMst.GetParentDataFront
        ddlParent.DataTextField = "ObjectTitle"
        ddlParent.DataValueField = "ObjectID"
        ddlParent.DataSource = dt
        ddlParent.DataBind()
    End Sub

    ''' <summary>
    ''' An uploaded banner is saved under ../Banner as FrontBanner_ plus the object ID plus the
    ''' original extension. For example, photo.png on object 12 becomes FrontBanner_12.png and
    ''' replaces any earlier file with that name.
    ''' </summary>
    Private Sub SaveMaster()
        Dim CurrentPK As String = txtObjectID.Text
        Dim strObjectImage As String = ""
        Try
            ' The image branch depends on the query string ID, while the choice between insert and
            ' update depends on hidFormMode.
            If CDbl(Me.Request.QueryString("ID")) = 0 Then
                If fupImage.HasFile AndAlso IsImageFile(fupImage) Then
                    strObjectImage = fupImage.PostedFile.FileName
                    ' Fetch the file name out of the path.
                    strObjectImage = Mid(strObjectImage, InStrRev(strObjectImage, "\") + 1, Len(strObjectImage))
                    strObjectImage = "FrontBanner_" + CStr(BOMain.ST_tblObjectMst.GetNewID) + System.IO.Path.GetExtension(fupImage.PostedFile.FileName)
                    fupImage.PostedFile.SaveAs(Server.MapPath("../Banner/" & strObjectImage))
                End If
            ElseIf CDbl(Me.Request.QueryString("ID")) <> 0 Then

                If fupImage.HasFile AndAlso IsImageFile(fupImage) Then
                    strObjectImage = fupImage.PostedFile.FileName
                    ' Fetch the file name out of the path.
                    strObjectImage = Mid(strObjectImage, InStrRev(strObjectImage, "\") + 1, Len(strObjectImage))
                    strObjectImage = "FrontBanner_" + txtObjectID.Text + System.IO.Path.GetExtension(fupImage.PostedFile.FileName)
                    fupImage.PostedFile.SaveAs(Server.MapPath("../Banner/" & strObjectImage))
                Else
                    ' With no valid new file, the previous image name is written back unchanged;
                    ' in the add branch it stays empty.
                    strObjectImage = hidImage.Value
                End If
            End If


            If hidFormMode.Value.ToUpper = "ADD" Then

                ' The new key is written back to txtObjectID, and the later save steps take their
                ' ID from there.
                CurrentPK = CStr(BOMain.ST_tblObjectMst.GetNewID)
                txtObjectID.Text = CurrentPK
                ' CInt throws on an empty or non-numeric order number, and the caller's handler
                ' then undoes the transaction.
                BOMain.ST_tblObjectMst.InsertRow(CLng(CurrentPK), txtObjectTitle.Text, txtObjectName.Text, CLng(ddlParent.SelectedValue), txtAssemblyName.Text, ddlRecordType.SelectedValue, ddlObjectType.SelectedValue, chkIsActive.Checked, "", txtPageContents.Content, "", "", 0L, "", CInt(txtOrderNo.Text), CInt(txtSubOrderNo.Text), chkIsFront.Checked, chkIsStatic.Checked, strObjectImage, txtPageTitle.Text, txtMetaDescription.Text, txtPageKeywords.Text)
            Else
                BOMain.ST_tblObjectMst.UpdateRow(CLng(txtObjectID.Text), txtObjectTitle.Text, txtObjectName.Text, CLng(ddlParent.SelectedValue), txtAssemblyName.Text, ddlRecordType.SelectedValue, ddlObjectType.SelectedValue, chkIsActive.Checked, "", txtPageContents.Content, "", "", 0L, "", CInt(txtOrderNo.Text), CInt(txtSubOrderNo.Text), chkIsFront.Checked, chkIsStatic.Checked, strObjectImage, txtPageTitle.Text, txtMetaDescription.Text, txtPageKeywords.Text, CLng(txtObjectID.Text))
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the mapping wholesale: every detail row for the object is deleted, then one row is
    ''' inserted for each checked grid row. Unchecked types therefore end up unmapped, and a failure
    ''' rolls back the delete as well.
    ''' </summary>
    Private Sub SaveDetail()
        Try
            Dim i As Long
            Dim Id As Long
            BOMain.ST_tblObjectDtl.DeleteRowByObjectID(CLng(txtObjectID.Text))
            Dim blnIsInclude As Boolean
            Dim intActionTypeID As Integer

            For i = 0 To gvwChild.Rows.Count - 1
                ' Each grid row must contain the hidActionTypeID and chkIsInclude controls, or
                ' CType yields Nothing and the read throws.
                intActionTypeID = CInt(CType(gvwChild.Rows(CInt(i)).FindControl("hidActionTypeID"), HiddenField).Value)
                blnIsInclude = CType(gvwChild.Rows(CInt(i)).FindControl("chkIsInclude"), CheckBox).Checked

                If blnIsInclude = True Then
                    blnIsInclude = False
                    Id = BOMain.ST_tblObjectDtl.GetNewID
                    BOMain.ST_tblObjectDtl.InsertRow(Id, intActionTypeID, CLng(txtObjectID.Text))
                End If

            Next
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Runs only when adding, and links the new object to the company whose ID is in the CompanyID
    ''' cookie. An existing link is updated and a missing one is inserted.
    ''' </summary>
    Private Sub SaveCompanyObject()

        If hidFormMode.Value.ToUpper = "ADD" Then
            ' A missing cookie throws here, inside btnInsert_Click's transaction, so the whole
            ' save fails.
            Dim intCompany As Integer = CInt(Request.Cookies("CompanyID").Value)
            Dim dt As DataTable
            dt = boCompanyObject.ST_CompanyObject.GetDatabyKey(intCompany, CLng(txtObjectID.Text))
            If dt.Rows.Count > 0 Then
                boCompanyObject.ST_CompanyObject.UpdateRow(intCompany, CLng(txtObjectID.Text), intCompany, CLng(txtObjectID.Text))
            Else
                boCompanyObject.ST_CompanyObject.InsertRow(intCompany, CLng(txtObjectID.Text))
            End If

        End If

    End Sub

    ''' <summary>
    ''' The object ID is the text of the hyperlink in the row's first cell. The master and detail
    ''' deletes share one transaction, and on failure e.Cancel stops the grid's own delete.
    ''' </summary>
    Protected Sub gvwList_RowDeleting(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewDeleteEventArgs) Handles gvwList.RowDeleting

        Dim row As GridViewRow = Me.gvwList.Rows(e.RowIndex)

        BOMain.Connection.Open()
        BOMain.Transaction = BOMain.Connection.BeginTransaction()
        Try
            BOMain.ST_tblObjectMst.DeleteRow(CLng(DirectCast(row.Cells(0).Controls(0), HyperLink).Text))
            BOMain.ST_tblObjectDtl.DeleteRowByObjectID(CLng(DirectCast(row.Cells(0).Controls(0), HyperLink).Text))

            BOMain.Transaction.Commit()
            If BOMain.Connection.State = ConnectionState.Open Then BOMain.Connection.Close()
        Catch ex As Exception
            If BOMain.Connection.State = ConnectionState.Open Then BOMain.Transaction.Dispose()
            If BOMain.Connection.State = ConnectionState.Open Then BOMain.Connection.Close()
            lblError.Text = ex.Message
            e.Cancel = True
            Exit Sub
        End Try
        Response.Redirect("ObjectEntry.aspx")
    End Sub

    ''' <summary>
    ''' A file with the same name in EditorImages is replaced, and an img tag with that relative
    ''' path is appended to the content. For example, logo.gif adds &lt;img src =
    ''' '..\EditorImages\logo.gif' alt = 'logo.gif' /&gt;.
    ''' </summary>
    Protected Sub btnUpload_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If FileUpload1.HasFile AndAlso IsImageFile(FileUpload1) Then
            Dim fileName As String = System.IO.Path.GetFileName(FileUpload1.PostedFile.FileName)
            Dim path As String = "..\EditorImages\" & fileName
            Dim serverPath As String = Me.Server.MapPath(path)

            If System.IO.File.Exists(serverPath) Then
                System.IO.File.Delete(serverPath)
            End If

            Me.FileUpload1.SaveAs(Me.Server.MapPath(path))
            txtPageContents.Content &= String.Format("<img src = '{0}' alt = '{1}' />", path, fileName)
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when the data decodes as an image and its file extension matches one of
    ''' the patterns listed by the decoder for the decoded format. PNG data named a.jpg fails
    ''' because the PNG decoder lists no *.JPG pattern.
    ''' </summary>
    Private Function IsImageFile(ByVal upload As FileUpload) As Boolean
        Dim extension As String = System.IO.Path.GetExtension(upload.PostedFile.FileName)
        If String.IsNullOrEmpty(extension) Then Return False
        Dim stream As System.IO.Stream = upload.PostedFile.InputStream
        Try
            Using img As System.Drawing.Image = System.Drawing.Image.FromStream(stream)
                For Each codec As System.Drawing.Imaging.ImageCodecInfo In System.Drawing.Imaging.ImageCodecInfo.GetImageDecoders()
                    If codec.FormatID = img.RawFormat.Guid AndAlso codec.FilenameExtension IsNot Nothing Then
                        For Each pattern As String In codec.FilenameExtension.Split(";"c)
                            If String.Equals("*" & extension, pattern.Trim(), StringComparison.OrdinalIgnoreCase) Then Return True
                        Next
                    End If
                Next
            End Using
        Catch ex As ArgumentException
            ' Image.FromStream raises ArgumentException for data that is not a readable image.
            Return False
        Finally
            ' Rewinding the stream lets later readers start from the first byte after the decode
            ' has consumed it.
            stream.Position = 0
        End Try
        Return False
    End Function
#End Region

End Class
