' Builds the control tree for an object-entry page that renders inside the master page's
' ContentPlaceHolder1. The tree is an outer pnlMain holding a hidden mode field, an entry form
' panel (pnlForm) and a paged list panel (pnlList). Most __BuildControl functions create one
' control, store it in the page field of the same name, and return it. The parent builder then
' appends it through IParserAccessor.AddParsedSubObject, so the order of those calls is the
' rendering order. FrameworkInitialize drives the whole build on each request, after pointing the
' page at a string resource that is loaded once and shared by every instance. Grid templates bind
' IsInclude, ActionTypeID and IsActive from each row's data item through DataBinding handlers, and
' the extract functions read those values back for two-way binding.
Imports System.Collections.Specialized
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
''' <summary>
''' Page class for ~/ControlPanel/ObjectEntry.aspx that inherits ObjectEntry, which supplies the
''' control fields it fills and the btnInsert_Click, btnCancel_Click and btnUpload_Click handlers it
''' wires. Everything here builds and configures controls; no record is read or saved in this class.
''' </summary>
<System.Runtime.CompilerServices.CompilerGlobalScope()> _
Public Class controlpanel_objectentry_aspx
    Inherits ObjectEntry

    ''' <summary>
    ''' Shared across all instances and set once by the first constructor run. Later instances skip
    ''' reloading the resource and rebuilding the dependency list.
    ''' </summary>
    Private Shared __initialized As Boolean
    ''' <summary>
    ''' Page string resource read once. FrameworkInitialize passes it to SetStringResourcePointer so
    ''' that the resource-based literals in pnlForm can take their markup from it by offset and
    ''' length.
    ''' </summary>
    Private Shared __stringResource As Object
    ''' <summary>
    ''' Wrapped form of the six dependency paths. FrameworkInitialize adds it to each instance so
    ''' the runtime tracks those files for this page.
    ''' </summary>
    Private Shared __fileDependencies As Object

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        ' Fixed app-relative path assigned on every instance, regardless of how the request URL
        ' was written.
        Me.AppRelativeVirtualPath = "~/ControlPanel/ObjectEntry.aspx"
        ' Only the first construction performs this setup. After it, __initialized is True and
        ' every later instance reuses the shared resource and dependency list.
        If Not controlpanel_objectentry_aspx.__initialized Then
            controlpanel_objectentry_aspx.__stringResource = Me.ReadStringResource()
            ' New String(5) gives an upper bound of 5, so the array has six slots, indexes 0
            ' through 5, one for each path assigned below.
            Dim dependencies() As String = New String(5) {}
            dependencies(0) = "~/ControlPanel/ObjectEntry.aspx"
            dependencies(1) = "~/ControlPanel/MainMenuCSS.ascx"
            dependencies(2) = "~/ControlPanel/MainMenuCSS.ascx.vb"
            dependencies(3) = "~/ControlPanel/mstmainSimple.master"
            dependencies(4) = "~/ControlPanel/mstmainSimple.master.vb"
            dependencies(5) = "~/ControlPanel/ObjectEntry.aspx.vb"
            ' Converted once into the wrapped form that AddWrappedFileDependencies expects, then
            ' cached in the shared field for all later instances.
            controlpanel_objectentry_aspx.__fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            ' Set last, after both shared fields hold values, so the flag becomes True only once
            ' the setup has run to its end.
            controlpanel_objectentry_aspx.__initialized = True
        End If
        ' ScriptTimeout is measured in seconds, so 30,000,000 allows about 347 days (30,000,000 /
        ' 86,400) before the server ends the request. This runs on every construction, outside the
        ' one-time block.
        Server.ScriptTimeout = 30000000
    End Sub


    ''' <summary>
    ''' Returning False turns off name-based wiring of methods such as Page_Load. Only handlers
    ''' attached explicitly run, such as the AddHandler calls on btnUpload, btnInsert and btnCancel
    ''' below.
    ''' </summary>
    Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
        Get
            Return False
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlhidFormMode() As HiddenField
        Dim __ctrl As New HiddenField()
        hidFormMode = __ctrl
        __ctrl.ID = "hidFormMode"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControllblError() As Label
        Dim __ctrl As New Label()
        lblError = __ctrl
        ' ApplyStyleSheetSkin runs before the property assignments that follow, so the red
        ' ForeColor set here overrides any colour from the page's style-sheet theme skin. Every
        ' builder that calls it keeps the same order.
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lblError"
        __ctrl.ForeColor = System.Drawing.Color.Red
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControllbl_ObjectID() As Label
        Dim __ctrl As New Label()
        lbl_ObjectID = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lbl_ObjectID"
        __ctrl.Text = "Object ID"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtObjectID() As TextBox
        Dim __ctrl As New TextBox()
        txtObjectID = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "txtObjectID"
        __ctrl.Width = New Unit(200, UnitType.Pixel)
        __ctrl.CssClass = "all"
        ' MaxLength 100 becomes the input's maxlength attribute, which limits typing to 100
        ' characters in the browser only.
        __ctrl.MaxLength = 100
        __ctrl.ReadOnly = True
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControllbl_ObjectTitle() As Label
        Dim __ctrl As New Label()
        lbl_ObjectTitle = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lbl_ObjectTitle"
        __ctrl.Text = "Object Title"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtObjectTitle() As TextBox
        Dim __ctrl As New TextBox()
        txtObjectTitle = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "txtObjectTitle"
        __ctrl.Width = New Unit(200, UnitType.Pixel)
        __ctrl.CssClass = "all"
        __ctrl.MaxLength = 100
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlrfvUserName() As RequiredFieldValidator
        Dim __ctrl As New RequiredFieldValidator()
        rfvUserName = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "rfvUserName"
        ' ControlToValidate is matched by ID within the same naming container. Renaming
        ' txtObjectTitle therefore means updating this string as well.
        __ctrl.ControlToValidate = "txtObjectTitle"
        ' Dynamic display takes no layout space until the check fails, so the "*" does not push
        ' the row wider while the title is filled in.
        __ctrl.Display = ValidatorDisplay.Dynamic
        __ctrl.ErrorMessage = "*"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControllbl_ObjectName() As Label
        Dim __ctrl As New Label()
        lbl_ObjectName = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lbl_ObjectName"
        __ctrl.Text = "Object Name"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtObjectName() As TextBox
        Dim __ctrl As New TextBox()
        txtObjectName = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "txtObjectName"
        __ctrl.Width = New Unit(200, UnitType.Pixel)
        __ctrl.CssClass = "all"
        __ctrl.MaxLength = 100
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControllbl_RecordType() As Label
        Dim __ctrl As New Label()
        lbl_RecordType = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lbl_RecordType"
        __ctrl.Text = "Record Type"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control3() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Value = "0"
        __ctrl.Text = "Select Record Type"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control4() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Value = "C"
        __ctrl.Text = "Parent"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control5() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Value = "D"
        __ctrl.Text = "Child"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control2(ByVal __ctrl As ListItemCollection)
        Dim __ctrl1 As ListItem = Me.__BuildControl__control3()
        __ctrl.Add(__ctrl1)
        Dim __ctrl2 As ListItem = Me.__BuildControl__control4()
        __ctrl.Add(__ctrl2)
        Dim __ctrl3 As ListItem = Me.__BuildControl__control5()
        __ctrl.Add(__ctrl3)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlddlRecordType() As DropDownList
        Dim __ctrl As New DropDownList()
        ddlRecordType = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "ddlRecordType"
        __ctrl.Width = New Unit(205, UnitType.Pixel)
        Me.__BuildControl__control2(__ctrl.Items)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlrfvPassword() As RequiredFieldValidator
        Dim __ctrl As New RequiredFieldValidator()
        rfvPassword = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "rfvPassword"
        __ctrl.ControlToValidate = "ddlRecordType"
        __ctrl.Display = ValidatorDisplay.Dynamic
        __ctrl.ErrorMessage = "*"
        ' Must match the placeholder's Value "0" exactly. Changing one without the other lets the
        ' placeholder pass or makes a real choice fail.
        __ctrl.InitialValue = "0"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControllbl_ParentObject() As Label
        Dim __ctrl As New Label()
        lbl_ParentObject = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lbl_ParentObject"
        __ctrl.Text = "Parent Object "
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control7() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Value = "0"
        __ctrl.Text = "Select Parent Object"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control6(ByVal __ctrl As ListItemCollection)
        Dim __ctrl1 As ListItem = Me.__BuildControl__control7()
        __ctrl.Add(__ctrl1)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlddlParent() As DropDownList
        Dim __ctrl As New DropDownList()
        ddlParent = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "ddlParent"
        __ctrl.Width = New Unit(205, UnitType.Pixel)
        ' AppendDataBoundItems keeps the placeholder. When ddlParent is data-bound, bound items
        ' are added after "Select Parent Object" instead of replacing it, so three bound parents
        ' give four entries with "0" first. Binding again appends the bound items again.
        __ctrl.AppendDataBoundItems = True
        Me.__BuildControl__control6(__ctrl.Items)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControllbl_AssemblyName() As Label
        Dim __ctrl As New Label()
        lbl_AssemblyName = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lbl_AssemblyName"
        __ctrl.Text = "Assembly Name"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtAssemblyName() As TextBox
        Dim __ctrl As New TextBox()
        txtAssemblyName = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "txtAssemblyName"
        __ctrl.CssClass = "all"
        __ctrl.Width = New Unit(200, UnitType.Pixel)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlLabel1() As Label
        Dim __ctrl As New Label()
        Label1 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "Label1"
        __ctrl.Text = "Order No:"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtOrderNo() As Smart.Controls.SmartNumberBox
        Dim __ctrl As New Smart.Controls.SmartNumberBox()
        txtOrderNo = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "txtOrderNo"
        __ctrl.MaxLength = 2
        __ctrl.Width = New Unit(50, UnitType.Pixel)
        __ctrl.Text = "0"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlLabel2() As Label
        Dim __ctrl As New Label()
        Label2 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "Label2"
        __ctrl.Text = "Sub Order No:"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtSubOrderNo() As Smart.Controls.SmartNumberBox
        Dim __ctrl As New Smart.Controls.SmartNumberBox()
        txtSubOrderNo = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "txtSubOrderNo"
        __ctrl.MaxLength = 2
        __ctrl.Width = New Unit(50, UnitType.Pixel)
        __ctrl.Text = "0"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlLabel3() As Label
        Dim __ctrl As New Label()
        Label3 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "Label3"
        __ctrl.Text = "Object Type :"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control9() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Value = "F"
        __ctrl.Text = "Form"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control10() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Value = "R"
        __ctrl.Text = "Report"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Fills ddlObjectType with exactly two items, Form ("F") then Report ("R").
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control8(ByVal __ctrl As ListItemCollection)
        Dim __ctrl1 As ListItem = Me.__BuildControl__control9()
        __ctrl.Add(__ctrl1)
        Dim __ctrl2 As ListItem = Me.__BuildControl__control10()
        __ctrl.Add(__ctrl2)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlddlObjectType() As DropDownList
        Dim __ctrl As New DropDownList()
        ddlObjectType = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "ddlObjectType"
        __ctrl.Width = New Unit(205, UnitType.Pixel)
        Me.__BuildControl__control8(__ctrl.Items)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControllblIsFront() As Label
        Dim __ctrl As New Label()
        lblIsFront = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lblIsFront"
        __ctrl.Text = "IsFront Menu"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlchkIsFront() As CheckBox
        Dim __ctrl As New CheckBox()
        chkIsFront = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "chkIsFront"
        __ctrl.CssClass = "all"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControllblIsStatic() As Label
        Dim __ctrl As New Label()
        lblIsStatic = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lblIsStatic"
        __ctrl.Text = "IsStatic Menu"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlchkIsStatic() As CheckBox
        Dim __ctrl As New CheckBox()
        chkIsStatic = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "chkIsStatic"
        __ctrl.CssClass = "all"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControllbl_IsActive() As Label
        Dim __ctrl As New Label()
        lbl_IsActive = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lbl_IsActive"
        __ctrl.Text = "Active"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlchkIsActive() As CheckBox
        Dim __ctrl As New CheckBox()
        chkIsActive = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "chkIsActive"
        ' New entries start checked, so a record is active unless the user clears this box.
        __ctrl.Checked = True
        __ctrl.CssClass = "all"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control12() As HtmlTableCell
        Dim __ctrl As New HtmlTableCell("td")
        __ctrl.Align = "left"
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        Action Type" & vbCrLf & "                    "))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control15() As BoundField
        Dim __ctrl As New BoundField()
        __ctrl.DataField = "ActionTypeTitle"
        __ctrl.HeaderText = "Actions"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control18() As CheckBox
        Dim __ctrl As New CheckBox()
        ' TemplateControl = Me ties the templated control to this page, so skin lookup and
        ' relative paths resolve against it. The same assignment appears on every control built
        ' inside a row template.
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "CheckBox1"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control17(ByVal __ctrl As Control)
        Dim __ctrl1 As CheckBox
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        __ctrl1 = Me.__BuildControl__control18()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control20() As CheckBox
        Dim __ctrl As New CheckBox()
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "chkIsInclude"
        ' The handler runs each time the row containing this box is data-bound, which is where
        ' Checked gets its value.
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control20
        Return __ctrl
    End Function

    ''' <summary>
    ''' Page.GetDataItem returns the item currently being bound. Eval would throw with no item on
    ''' the binding stack, which is why that check comes first; with no item, Checked stays as it
    ''' was. Otherwise Eval("IsInclude") reads that field of the row's item and CBool turns it into
    ''' Checked.
    ''' </summary>
    Public Sub __DataBinding__control20(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As CheckBox = CType(sender, CheckBox)
        If Me.Page.GetDataItem() IsNot Nothing Then
            target.Checked = CBool(Me.Eval("IsInclude"))
        End If
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control21() As HiddenField
        Dim __ctrl As New HiddenField()
        __ctrl.TemplateControl = Me
        __ctrl.ID = "hidActionTypeID"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control21
        Return __ctrl
    End Function

    Public Sub __DataBinding__control21(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HiddenField = CType(sender, HiddenField)
        If Me.Page.GetDataItem() IsNot Nothing Then
            ' The value is stored as text using the current culture; for example, an ActionTypeID
            ' of 7 becomes "7". The guard on GetDataItem follows the same rule as for
            ' chkIsInclude.
            target.Value = System.Convert.ToString(Me.Eval("ActionTypeID"), System.Globalization.CultureInfo.CurrentCulture)
        End If
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control19(ByVal __ctrl As Control)
        Dim __ctrl1 As CheckBox
        Dim __ctrl2 As HiddenField
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        __ctrl1 = Me.__BuildControl__control20()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        __ctrl2 = Me.__BuildControl__control21()
        __parser.AddParsedSubObject(__ctrl2)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Function __ExtractValues__control19(ByVal __container As Control) As IOrderedDictionary
        Dim includeCheckBox As CheckBox = CType(__container.FindControl("chkIsInclude"), CheckBox)
        Dim actionTypeField As HiddenField = CType(__container.FindControl("hidActionTypeID"), HiddenField)
        Dim __table As New OrderedDictionary()
        If includeCheckBox IsNot Nothing Then
            __table("IsInclude") = includeCheckBox.Checked
        End If
        If actionTypeField IsNot Nothing Then
            __table("ActionTypeID") = actionTypeField.Value
        End If
        Return __table
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control16() As TemplateField
        Dim __ctrl As New TemplateField()
        ' Edit mode uses __control17 with no extractor, so edit-mode rows hand no values back.
        __ctrl.EditItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control17), Nothing)
        ' Display mode pairs __control19 with __ExtractValues__control19. Only rows in this
        ' template can return IsInclude and ActionTypeID.
        __ctrl.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control19), New ExtractTemplateValuesMethod(AddressOf Me.__ExtractValues__control19))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control14(ByVal __ctrl As DataControlFieldCollection)
        Dim __ctrl1 As BoundField = Me.__BuildControl__control15()
        __ctrl.Add(__ctrl1)
        Dim __ctrl2 As TemplateField = Me.__BuildControl__control16()
        __ctrl.Add(__ctrl2)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlgvwChild() As GridView
        Dim __ctrl As New GridView()
        gvwChild = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "gvwChild"
        __ctrl.AutoGenerateColumns = False
        __ctrl.ShowHeader = False
        Me.__BuildControl__control14(__ctrl.Columns)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control13() As HtmlTableCell
        Dim __ctrl As New HtmlTableCell("td")
        __ctrl.Align = "left"
        Dim __ctrl1 As GridView
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        __ctrl1 = Me.__BuildControlgvwChild()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control11(ByVal __ctrl As HtmlTableCellCollection)
        Dim __ctrl1 As HtmlTableCell = Me.__BuildControl__control12()
        __ctrl.Add(__ctrl1)
        Dim __ctrl2 As HtmlTableCell = Me.__BuildControl__control13()
        __ctrl.Add(__ctrl2)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlrowActionType() As HtmlTableRow
        Dim __ctrl As New HtmlTableRow()
        rowActionType = __ctrl
        __ctrl.ID = "rowActionType"
        Me.__BuildControl__control11(__ctrl.Cells)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControllblImage() As Label
        Dim __ctrl As New Label()
        lblImage = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lblImage"
        __ctrl.Text = "Image"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlfupImage() As FileUpload
        Dim __ctrl As New FileUpload()
        fupImage = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "fupImage"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlhidImage() As HiddenField
        Dim __ctrl As New HiddenField()
        hidImage = __ctrl
        __ctrl.ID = "hidImage"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtPageTitle() As TextBox
        Dim __ctrl As New TextBox()
        txtPageTitle = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "txtPageTitle"
        __ctrl.CssClass = "all"
        __ctrl.MaxLength = 500
        __ctrl.Width = New Unit(400, UnitType.Pixel)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtPageKeywords() As TextBox
        Dim __ctrl As New TextBox()
        txtPageKeywords = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "txtPageKeywords"
        __ctrl.CssClass = "all"
        __ctrl.Width = New Unit(275, UnitType.Pixel)
        __ctrl.MaxLength = 1000
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtMetaDescription() As TextBox
        Dim __ctrl As New TextBox()
        txtMetaDescription = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "txtMetaDescription"
        __ctrl.MaxLength = 1000
        __ctrl.Width = New Unit(400, UnitType.Pixel)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControllbl_UploadImagesToEditor() As Label
        Dim __ctrl As New Label()
        lbl_UploadImagesToEditor = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lbl_UploadImagesToEditor"
        __ctrl.Text = "Upload Images To Editor"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlFileUpload1() As FileUpload
        Dim __ctrl As New FileUpload()
        FileUpload1 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "FileUpload1"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlbtnUpload() As Button
        Dim __ctrl As New Button()
        btnUpload = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "btnUpload"
        __ctrl.Text = "Upload"
        ' The Click handler is attached by hand because SupportAutoEvents is False.
        AddHandler __ctrl.Click, AddressOf Me.btnUpload_Click
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtPageContents() As AjaxControlToolkit.HTMLEditor.Editor
        Dim __ctrl As New AjaxControlToolkit.HTMLEditor.Editor()
        txtPageContents = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "txtPageContents"
        __ctrl.Height = New Unit(250, UnitType.Pixel)
        __ctrl.Width = New Unit(100, UnitType.Percentage)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlbtnInsert() As Button
        Dim __ctrl As New Button()
        btnInsert = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "btnInsert"
        __ctrl.Text = "Save"
        __ctrl.CssClass = "quote_dropdown"
        AddHandler __ctrl.Click, AddressOf Me.btnInsert_Click
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlbtnCancel() As Button
        Dim __ctrl As New Button()
        btnCancel = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "btnCancel"
        ' CausesValidation False lets Cancel post back even when the title is empty or no record
        ' type is chosen. btnCancel_Click then runs with no validation done.
        __ctrl.CausesValidation = False
        __ctrl.Text = "Cancel"
        __ctrl.CssClass = "quote_dropdown"
        AddHandler __ctrl.Click, AddressOf Me.btnCancel_Click
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlpnlForm() As Panel
        Dim __ctrl As New Panel()
        pnlForm = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "pnlForm"
        Dim __ctrl1 As Label
        Dim __ctrl2 As Label
        Dim __ctrl3 As TextBox
        Dim __ctrl4 As Label
        Dim __ctrl5 As TextBox
        Dim __ctrl6 As RequiredFieldValidator
        Dim __ctrl7 As Label
        Dim __ctrl8 As TextBox
        Dim __ctrl9 As Label
        Dim __ctrl10 As DropDownList
        Dim __ctrl11 As RequiredFieldValidator
        Dim __ctrl12 As Label
        Dim __ctrl13 As DropDownList
        Dim __ctrl14 As Label
        Dim __ctrl15 As TextBox
        Dim __ctrl16 As Label
        Dim __ctrl17 As Smart.Controls.SmartNumberBox
        Dim __ctrl18 As Label
        Dim __ctrl19 As Smart.Controls.SmartNumberBox
        Dim __ctrl20 As Label
        Dim __ctrl21 As DropDownList
        Dim __ctrl22 As Label
        Dim __ctrl23 As CheckBox
        Dim __ctrl24 As Label
        Dim __ctrl25 As CheckBox
        Dim __ctrl26 As Label
        Dim __ctrl27 As CheckBox
        Dim __ctrl28 As HtmlTableRow
        Dim __ctrl29 As Label
        Dim __ctrl30 As FileUpload
        Dim __ctrl31 As HiddenField
        Dim __ctrl32 As TextBox
        Dim __ctrl33 As TextBox
        Dim __ctrl34 As TextBox
        Dim __ctrl35 As Label
        Dim __ctrl36 As FileUpload
        Dim __ctrl37 As Button
        Dim __ctrl38 As AjaxControlToolkit.HTMLEditor.Editor
        Dim __ctrl39 As Button
        Dim __ctrl40 As Button
        ' Width is set after the skin is applied, so 100% wins over any skin width.
        __ctrl.Width = New Unit(100, UnitType.Percentage)
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        ' Opens the table and its first row: a centred cell spanning both columns for lblError.
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <table align=""left"" border=""0"" cellpadding=""3"" cellspacing=""0"" width=""100%"" style=""background-color: white"">" & vbCrLf & "                <tr>" & vbCrLf & "                    <td align=""center"" colspan=""2"">" & vbCrLf & "                        "))
        __ctrl1 = Me.__BuildControllblError()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </td>" & vbCrLf & "                </tr>" & vbCrLf & "                <tr>" & vbCrLf & "                    <td align=""left"">" & vbCrLf & "                        "))
        __ctrl2 = Me.__BuildControllbl_ObjectID()
        __parser.AddParsedSubObject(__ctrl2)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </td>" & vbCrLf & "                    <td align=""left"">" & vbCrLf & "                        "))
        __ctrl3 = Me.__BuildControltxtObjectID()
        __parser.AddParsedSubObject(__ctrl3)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </td>" & vbCrLf & "                </tr>" & vbCrLf & "                <tr>" & vbCrLf & "                    <td align=""left"">" & vbCrLf & "                        "))
        __ctrl4 = Me.__BuildControllbl_ObjectTitle()
        __parser.AddParsedSubObject(__ctrl4)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </td>" & vbCrLf & "                    <td align=""left"">" & vbCrLf & "                        "))
        __ctrl5 = Me.__BuildControltxtObjectTitle()
        __parser.AddParsedSubObject(__ctrl5)
        ' The validator goes in the same cell, directly after txtObjectTitle, so its "*" appears
        ' beside the box.
        __ctrl6 = Me.__BuildControlrfvUserName()
        __parser.AddParsedSubObject(__ctrl6)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </td>" & vbCrLf & "                </tr>" & vbCrLf & "                <tr>" & vbCrLf & "                    <td align=""left"">" & vbCrLf & "                        "))
        __ctrl7 = Me.__BuildControllbl_ObjectName()
        __parser.AddParsedSubObject(__ctrl7)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </td>" & vbCrLf & "                    <td align=""left"">" & vbCrLf & "                        "))
        __ctrl8 = Me.__BuildControltxtObjectName()
        __parser.AddParsedSubObject(__ctrl8)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </td>" & vbCrLf & "                </tr>" & vbCrLf & "                <tr>" & vbCrLf & "                    <td align=""left"">" & vbCrLf & "                        "))
        __ctrl9 = Me.__BuildControllbl_RecordType()
        __parser.AddParsedSubObject(__ctrl9)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </td>" & vbCrLf & "                    <td align=""left"">" & vbCrLf & "                        "))
        __ctrl10 = Me.__BuildControlddlRecordType()
        __parser.AddParsedSubObject(__ctrl10)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        ' rfvPassword follows ddlRecordType in that cell, separated only by whitespace.
        __ctrl11 = Me.__BuildControlrfvPassword()
        __parser.AddParsedSubObject(__ctrl11)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </td>" & vbCrLf & "                </tr>" & vbCrLf & "                <tr>" & vbCrLf & "                    <td align=""left"">" & vbCrLf & "                        "))
        __ctrl12 = Me.__BuildControllbl_ParentObject()
        __parser.AddParsedSubObject(__ctrl12)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </td>" & vbCrLf & "                    <td align=""left"">" & vbCrLf & "                        "))
        __ctrl13 = Me.__BuildControlddlParent()
        __parser.AddParsedSubObject(__ctrl13)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </td>" & vbCrLf & "                </tr>" & vbCrLf & "                <tr>" & vbCrLf & "                    <td align=""left"">" & vbCrLf & "                        "))
        __ctrl14 = Me.__BuildControllbl_AssemblyName()
        __parser.AddParsedSubObject(__ctrl14)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </td>" & vbCrLf & "                    <td align=""left"">" & vbCrLf & "                        "))
        __ctrl15 = Me.__BuildControltxtAssemblyName()
        __parser.AddParsedSubObject(__ctrl15)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </td>" & vbCrLf & "                </tr>" & vbCrLf & "                <tr>" & vbCrLf & "                    <td align=""left"">" & vbCrLf & "                        "))
        __ctrl16 = Me.__BuildControlLabel1()
        __parser.AddParsedSubObject(__ctrl16)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </td>" & vbCrLf & "                    <td align=""left"">" & vbCrLf & "                        "))
        __ctrl17 = Me.__BuildControltxtOrderNo()
        __parser.AddParsedSubObject(__ctrl17)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </td>" & vbCrLf & "                </tr>" & vbCrLf & "                <tr>" & vbCrLf & "                    <td align=""left"">" & vbCrLf & "                        "))
        __ctrl18 = Me.__BuildControlLabel2()
        __parser.AddParsedSubObject(__ctrl18)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </td>" & vbCrLf & "                    <td align=""left"">" & vbCrLf & "                        "))
        __ctrl19 = Me.__BuildControltxtSubOrderNo()
        __parser.AddParsedSubObject(__ctrl19)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </td>" & vbCrLf & "                </tr>" & vbCrLf & "                <tr>" & vbCrLf & "                    <td align=""left"">" & vbCrLf & "                        "))
        __ctrl20 = Me.__BuildControlLabel3()
        __parser.AddParsedSubObject(__ctrl20)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </td>" & vbCrLf & "                    <td align=""left"">" & vbCrLf & "                        "))
        __ctrl21 = Me.__BuildControlddlObjectType()
        __parser.AddParsedSubObject(__ctrl21)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </td>" & vbCrLf & "                </tr>" & vbCrLf & "                <tr>" & vbCrLf & "                    <td align=""left"">" & vbCrLf & "                        "))
        __ctrl22 = Me.__BuildControllblIsFront()
        __parser.AddParsedSubObject(__ctrl22)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </td>" & vbCrLf & "                    <td align=""left"">" & vbCrLf & "                        "))
        __ctrl23 = Me.__BuildControlchkIsFront()
        __parser.AddParsedSubObject(__ctrl23)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </td>" & vbCrLf & "                </tr>" & vbCrLf & "                <tr>" & vbCrLf & "                    <td align=""left"">" & vbCrLf & "                        "))
        __ctrl24 = Me.__BuildControllblIsStatic()
        __parser.AddParsedSubObject(__ctrl24)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </td>" & vbCrLf & "                    <td align=""left"">" & vbCrLf & "                        "))
        __ctrl25 = Me.__BuildControlchkIsStatic()
        __parser.AddParsedSubObject(__ctrl25)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </td>" & vbCrLf & "                </tr>" & vbCrLf & "                <tr>" & vbCrLf & "                    <td align=""left"">" & vbCrLf & "                        "))
        __ctrl26 = Me.__BuildControllbl_IsActive()
        __parser.AddParsedSubObject(__ctrl26)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </td>" & vbCrLf & "                    <td align=""left"">" & vbCrLf & "                        "))
        __ctrl27 = Me.__BuildControlchkIsActive()
        __parser.AddParsedSubObject(__ctrl27)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </td>" & vbCrLf & "                </tr>" & vbCrLf & "                "))
        ' rowActionType renders its own <tr>. The literal before it therefore closes the previous
        ' row, and the one after it opens the next row.
        __ctrl28 = Me.__BuildControlrowActionType()
        __parser.AddParsedSubObject(__ctrl28)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <tr>" & vbCrLf & "                    <td align=""left"">" & vbCrLf & "                        "))
        __ctrl29 = Me.__BuildControllblImage()
        __parser.AddParsedSubObject(__ctrl29)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </td>" & vbCrLf & "                    <td align=""left"">" & vbCrLf & "                        "))
        __ctrl30 = Me.__BuildControlfupImage()
        __parser.AddParsedSubObject(__ctrl30)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        __ctrl31 = Me.__BuildControlhidImage()
        __parser.AddParsedSubObject(__ctrl31)
        ' From here the markup between controls comes from the shared string resource instead of
        ' inline strings. Each call takes an offset and a length, and the slices are contiguous:
        ' 0+260 = 260, 260+263 = 523, 523+266 = 789, and 789+310 = 1099. Changing one slice means
        ' shifting the offsets of the ones after it. The final True marks the slice as ASCII-only.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 260, True))
        __ctrl32 = Me.__BuildControltxtPageTitle()
        __parser.AddParsedSubObject(__ctrl32)
        ' Second slice, starting at offset 260 where the first one ended, placed between
        ' txtPageTitle and txtPageKeywords.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(260, 263, True))
        __ctrl33 = Me.__BuildControltxtPageKeywords()
        __parser.AddParsedSubObject(__ctrl33)
        ' Third slice, at offset 523, placed between txtPageKeywords and txtMetaDescription.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(523, 266, True))
        __ctrl34 = Me.__BuildControltxtMetaDescription()
        __parser.AddParsedSubObject(__ctrl34)
        ' Fourth slice, at offset 789 with length 310, leading up to the upload label.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(789, 310, True))
        __ctrl35 = Me.__BuildControllbl_UploadImagesToEditor()
        __parser.AddParsedSubObject(__ctrl35)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </td>" & vbCrLf & "                    <td>" & vbCrLf & "                        "))
        __ctrl36 = Me.__BuildControlFileUpload1()
        __parser.AddParsedSubObject(__ctrl36)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        __ctrl37 = Me.__BuildControlbtnUpload()
        __parser.AddParsedSubObject(__ctrl37)
        ' Opens a row with one cell spanning both columns, so the editor takes the full form
        ' width.
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </td>" & vbCrLf & "                </tr>" & vbCrLf & "                <tr>" & vbCrLf & "                    <td align=""left"" colspan=""2"">" & vbCrLf & "                        " & vbCrLf & "                        " & vbCrLf & "                         "))
        __ctrl38 = Me.__BuildControltxtPageContents()
        __parser.AddParsedSubObject(__ctrl38)
        ' Centres the Save and Cancel buttons in a final full-width row.
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                   </td>" & vbCrLf & "                </tr>" & vbCrLf & "                <tr>" & vbCrLf & "                    <td align=""left"" colspan=""2"" style=""text-align: center"">" & vbCrLf & "                        "))
        __ctrl39 = Me.__BuildControlbtnInsert()
        __parser.AddParsedSubObject(__ctrl39)
        __ctrl40 = Me.__BuildControlbtnCancel()
        __parser.AddParsedSubObject(__ctrl40)
        ' Closes the last row and the table opened at the start of pnlForm.
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </td>" & vbCrLf & "                </tr>" & vbCrLf & "            </table>" & vbCrLf & "        "))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control22(ByVal __ctrl As Control)
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    No Records" & vbCrLf & "                "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control24() As HyperLinkField
        Dim __ctrl As New HyperLinkField()
        Dim urlFields() As String = New String(0) {}
        urlFields(0) = "ObjectID"
        __ctrl.DataNavigateUrlFields = urlFields
        ' {0} is filled from ObjectID. For example, ObjectID 17 gives the link
        ' "ObjectEntry.aspx?ID=17" with text "17". The URL is relative, so it points into the same
        ' folder as this page.
        __ctrl.DataNavigateUrlFormatString = "ObjectEntry.aspx?ID={0}"
        __ctrl.DataTextField = "ObjectID"
        __ctrl.HeaderText = "ID"
        __ctrl.SortExpression = "ObjectID"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control25() As BoundField
        Dim __ctrl As New BoundField()
        __ctrl.DataField = "ObjectTitle"
        __ctrl.HeaderText = "Object Title"
        __ctrl.SortExpression = "ObjectTitle"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control26() As BoundField
        Dim __ctrl As New BoundField()
        __ctrl.DataField = "ObjectName"
        __ctrl.HeaderText = "Object Name"
        __ctrl.SortExpression = "ObjectName"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control29() As CheckBox
        Dim __ctrl As New CheckBox()
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "chkIsActive"
        ' Disabled, so the flag is shown but cannot be changed from the list.
        __ctrl.Enabled = False
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control29
        Return __ctrl
    End Function

    ''' <summary>
    ''' Sets Checked from the row's IsActive field. As with the other handlers, it does nothing when
    ''' Page.GetDataItem has no current item, because Eval would otherwise throw.
    ''' </summary>
    Public Sub __DataBinding__control29(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As CheckBox = CType(sender, CheckBox)
        If Me.Page.GetDataItem() IsNot Nothing Then
            target.Checked = CBool(Me.Eval("IsActive"))
        End If
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control28(ByVal __ctrl As Control)
        Dim __ctrl1 As CheckBox
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        __ctrl1 = Me.__BuildControl__control29()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Function __ExtractValues__control28(ByVal __container As Control) As IOrderedDictionary
        Dim activeCheckBox As CheckBox = CType(__container.FindControl("chkIsActive"), CheckBox)
        Dim __table As New OrderedDictionary()
        If activeCheckBox IsNot Nothing Then
            __table("IsActive") = activeCheckBox.Checked
        End If
        Return __table
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control27() As TemplateField
        Dim __ctrl As New TemplateField()
        ' The Active column pairs its template with __ExtractValues__control28, so the flag can
        ' flow back through two-way binding.
        __ctrl.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control28), New ExtractTemplateValuesMethod(AddressOf Me.__ExtractValues__control28))
        __ctrl.HeaderText = "Active"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control32() As LinkButton
        Dim __ctrl As New LinkButton()
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lnkDelete"
        __ctrl.Text = "Delete"
        __ctrl.CausesValidation = False
        __ctrl.CommandName = "Delete"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control33() As AjaxControlToolkit.ConfirmButtonExtender
        Dim __ctrl As New AjaxControlToolkit.ConfirmButtonExtender()
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "cbeDelete"
        __ctrl.TargetControlID = "lnkDelete"
        __ctrl.ConfirmText = "Are you sure you want to delete record"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control31(ByVal __ctrl As Control)
        Dim __ctrl1 As LinkButton
        Dim __ctrl2 As AjaxControlToolkit.ConfirmButtonExtender
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        __ctrl1 = Me.__BuildControl__control32()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        __ctrl2 = Me.__BuildControl__control33()
        __parser.AddParsedSubObject(__ctrl2)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control30() As TemplateField
        Dim __ctrl As New TemplateField()
        __ctrl.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control31), Nothing)
        __ctrl.ShowHeader = False
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control23(ByVal __ctrl As DataControlFieldCollection)
        Dim __ctrl1 As HyperLinkField = Me.__BuildControl__control24()
        __ctrl.Add(__ctrl1)
        Dim __ctrl2 As BoundField = Me.__BuildControl__control25()
        __ctrl.Add(__ctrl2)
        Dim __ctrl3 As BoundField = Me.__BuildControl__control26()
        __ctrl.Add(__ctrl3)
        Dim __ctrl4 As TemplateField = Me.__BuildControl__control27()
        __ctrl.Add(__ctrl4)
        Dim __ctrl5 As TemplateField = Me.__BuildControl__control30()
        __ctrl.Add(__ctrl5)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control34(ByVal __ctrl As TableItemStyle)
        __ctrl.CssClass = "heading"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlgvwList() As SolvaLin.Web.UI.WebControls.CompleteGridView
        Dim __ctrl As New SolvaLin.Web.UI.WebControls.CompleteGridView()
        gvwList = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        ' The empty-data template is assigned before the other properties; it holds only the "No
        ' Records" text.
        __ctrl.EmptyDataTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control22))
        __ctrl.ID = "gvwList"
        __ctrl.AutoGenerateColumns = False
        __ctrl.Width = New Unit(600, UnitType.Pixel)
        __ctrl.AllowPaging = True
        ' Paging with 20 rows per page: 45 rows give three pages of 20, 20 and 5. odsgvwList does
        ' not enable paging, so each page change selects all rows again and the grid shows the
        ' slice for the current page.
        __ctrl.PageSize = 20
        __ctrl.DataSourceID = "odsgvwList"
        Me.__BuildControl__control23(__ctrl.Columns)
        Me.__BuildControl__control34(__ctrl.HeaderStyle)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlodsgvwList() As ObjectDataSource
        Dim __ctrl As New ObjectDataSource()
        odsgvwList = __ctrl
        __ctrl.ID = "odsgvwList"
        __ctrl.SelectMethod = "GetDataByStaticAndFrontMenu"
        __ctrl.TypeName = "BO_Object+ST_tblObjectMstDataTable"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlpnlList() As Panel
        Dim __ctrl As New Panel()
        pnlList = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "pnlList"
        Dim __ctrl1 As SolvaLin.Web.UI.WebControls.CompleteGridView
        Dim __ctrl2 As ObjectDataSource
        __ctrl.Width = New Unit(100, UnitType.Percentage)
        __ctrl.GroupingText = "List"
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        __ctrl1 = Me.__BuildControlgvwList()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            " & vbCrLf & "            " & vbCrLf & "            "))
        __ctrl2 = Me.__BuildControlodsgvwList()
        __parser.AddParsedSubObject(__ctrl2)
        ' Trailing non-breaking space after the data source, which renders no markup of its own.
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            &nbsp;"))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlpnlMain() As Panel
        Dim __ctrl As New Panel()
        pnlMain = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "pnlMain"
        __ctrl.GroupingText = "Object Entry"
        Dim __ctrl1 As HiddenField
        Dim __ctrl2 As Panel
        Dim __ctrl3 As Panel
        __ctrl.Width = New Unit(100, UnitType.Percentage)
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        __ctrl1 = Me.__BuildControlhidFormMode()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        __ctrl2 = Me.__BuildControlpnlForm()
        __parser.AddParsedSubObject(__ctrl2)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <br />" & vbCrLf & "        " & vbCrLf & "        <br />" & vbCrLf & "        "))
        __ctrl3 = Me.__BuildControlpnlList()
        __parser.AddParsedSubObject(__ctrl3)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControlContent1(ByVal __ctrl As Control)
        Dim __ctrl1 As Panel
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & " " & vbCrLf & "   "))
        __ctrl1 = Me.__BuildControlpnlMain()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControlTree(ByVal __ctrl As controlpanel_objectentry_aspx)
        __ctrl.MasterPageFile = "~/ControlPanel/mstmainSimple.master"
        __ctrl.Title = "ZENNENIA Leather Pvt. Ltd. Admim Panel"
        ' Culture is applied before any content controls exist, so they are created under the
        ' request's culture settings.
        Me.InitializeCulture()
        ' The key must equal the ID of a ContentPlaceHolder in mstmainSimple.master, or the
        ' content has nowhere to go.
        Me.AddContentTemplate("ContentPlaceHolder1", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlContent1)))
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        ' Must come before __BuildControlTree, because the resource-based literals in pnlForm read
        ' from this pointer while the tree is being built.
        Me.SetStringResourcePointer(controlpanel_objectentry_aspx.__stringResource, 0)
        Me.__BuildControlTree(Me)
        ' Attaches the dependency list cached by the first constructor run to this instance.
        Me.AddWrappedFileDependencies(controlpanel_objectentry_aspx.__fileDependencies)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Overrides Function GetTypeHashCode() As Integer
        Return -1748066651
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub

End Class
End Namespace
