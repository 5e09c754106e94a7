Imports System.IO
Imports System.Text.RegularExpressions
Imports Xunit

''' <summary>
''' The page's jobs, each run through the served page (start.sh) as a user runs it.
''' </summary>
Public Class PageTests
    ''' <summary>
    ''' Three levels up from the test binaries: the served web root, where the page writes banners
    ''' and editor images.
    ''' </summary>
    Private Shared ReadOnly WebRoot As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../web"))
    ''' <summary>
    ''' The fields the page needs before it saves, record type C among them; Changes copies them
    ''' into each post it builds.
    ''' </summary>
    Private Shared ReadOnly Required As New Dictionary(Of String, String) From {{"txtObjectTitle", "Title"}, {"ddlRecordType", "C"}}

    Public Sub New()
        Db.Reset()
    End Sub

    ''' <summary>
    ''' Pairs alternate control ID and value and override Required. A clicked submit posts its name
    ''' with its text, so the button gets Upload or Save: Changes("btnInsert", "txtOrderNo", "5")
    ''' posts Title, C, 5 and btnInsert=Save.
    ''' </summary>
    Private Shared Function Changes(ByVal button As String, ByVal ParamArray pairs() As String) As Dictionary(Of String, String)
        Dim result As New Dictionary(Of String, String)(Required)
        For i As Integer = 0 To pairs.Length - 1 Step 2
            result(pairs(i)) = pairs(i + 1)
        Next
        result(button) = If(button = "btnUpload", "Upload", "Save")
        Return result
    End Function

    Private Shared Function Png() As Byte()
        Using bitmap As New System.Drawing.Bitmap(4, 4), stream As New MemoryStream
            bitmap.Save(stream, System.Drawing.Imaging.ImageFormat.Png)
            Return stream.ToArray()
        End Using
    End Function

    ''' <summary>
    ''' One stored master row's named columns joined by |, so one assertion checks many fields.
    ''' </summary>
    Private Shared Function Stored(ByVal id As Long, ByVal ParamArray columns() As String) As String
        Dim row As DataRow = Db.Query("SELECT * FROM tblObjectMst WHERE ObjectID = $1", id).Rows(0)
        Return String.Join("|", From c In columns Select CStr(row(c)))
    End Function

    ''' <summary>
    ''' Nothing for chkIsActive drops the box from the post so it arrives unchecked. The editor's
    ''' hidden field carries percent-encoded text, as the editor's browser script would send it.
    ''' Object 7 must exist as a parent before this posts.
    ''' </summary>
    Private Shared ReadOnly Everything As String() = {"txtObjectTitle", "Title", "txtObjectName", "Name", "ddlParent", "7", "txtAssemblyName", "Asm", "ddlRecordType", "D", "ddlObjectType", "R",
        "chkIsActive", Nothing, "chkIsFront", "on", "chkIsStatic", "on", "txtOrderNo", "3", "txtSubOrderNo", "4", "txtPageContents", Uri.EscapeDataString("<p>Body</p>"),
        "txtPageTitle", "PT", "txtMetaDescription", "MD", "txtPageKeywords", "KW"}
    Private Shared ReadOnly Columns As String() = {"ObjectTitle", "ObjectName", "ParentObjectID", "AssemblyName", "RecordType", "ObjectType", "IsActive", "IsFront", "IsStatic", "OrderNo", "SubOrderNo", "Description", "PageTitle", "MetaDescription", "PageKeyword"}

    <Fact> Public Sub OpenShowsTheAddFormTheParentsAndTheListInPages()
        Dim page As New PageClient
        page.Open()
        Assert.Contains("Add Object", page.Html)
        ' In add mode the ID box shows Auto in place of a number.
        Assert.Equal("Auto", page.Value("txtObjectID"))
        Assert.Contains("No Records", page.Html)
        Assert.Contains("App_Themes/ControlPanel/ControlPanel.css", page.Html)
        For Each label As String In {"Page Title", "Page Keywords", "Meta Description"}
            ' Each of these labels sits in a left-aligned cell followed at once by a cell holding
            ' an input.
            Assert.Matches("<td align=""left"">\s*" & label & "\s*</td>\s*<td align=""left"">\s*<input ", page.Html)
        Next
        Assert.DoesNotContain("Action Type", page.Html)

        ' Objects 1 and 2 are front parents, 3 to 25 front children, 26 a static parent and 27 in
        ' neither menu: the parent list holds only 1 and 2, and the 26 listed objects show 20 edit
        ' links with a second page.
        For id As Integer = 1 To 25
            Db.AddObject(id, "Menu " & id, If(id <= 2, "C", "D"), True, False, id)
        Next
        Db.AddObject(26, "Static parent", "C", False, True, 26)
        Db.AddObject(27, "Hidden", "C", False, False, 27)
        page.Open()
        Assert.Equal({"Select", "Menu 1", "Menu 2"}, From m As Match In Regex.Matches(Regex.Match(page.Html, "ddlParent""[\s\S]*?</select>").Value, ">([^<]*)</option>") Select m.Groups(1).Value)
        Assert.Equal(20, Regex.Matches(page.Html, "href=""ObjectEntry.aspx\?ID=").Count)
        Assert.Contains("Page$2", page.Html)
    End Sub

    <Fact> Public Sub SaveAddsTheObjectWithEveryFieldAndItsCompany()
        Db.AddObject(7, "Parent", "C", True, False)
        Dim page As New PageClient
        page.Open()
        ' Object 8 is the next ID after parent 7; after the save the page stands at the bare page
        ' URL.
        page.Post(Changes("btnInsert", Everything))
        Assert.Equal(PageClient.PageUrl, page.Url.ToString())
        ' IsActive False comes from the dropped box, and the Description is the decoded editor
        ' text.
        Assert.Equal("Title|Name|7|Asm|D|R|False|True|True|3|4|<p>Body</p>|PT|MD|KW", Stored(8, Columns))
        ' The save also links the object to company 1, from the cookie, and adds no mapping rows.
        Assert.Equal(1, Db.Query("SELECT * FROM CompanyObject WHERE CompanyID = 1 AND ObjectID = 8").Rows.Count)
        Assert.Equal(0, Db.Query("SELECT * FROM tblObjectDtl").Rows.Count)
        Assert.Contains("href=""ObjectEntry.aspx?ID=8""", page.Html)
    End Sub

    <Fact> Public Sub SaveWithoutTheCompanyCookieStoresNothing()
        Dim page As New PageClient(companyID:=Nothing)
        page.Open()
        page.Post(Changes("btnInsert"))
        Assert.Equal(0, Db.Query("SELECT * FROM tblObjectMst").Rows.Count)
        Assert.Equal(0, Db.Query("SELECT * FROM CompanyObject").Rows.Count)
    End Sub

    <Fact> Public Sub SaveStoresAnImageBannerAndRefusesAnyOtherFile()
        Dim page As New PageClient
        page.Open()
        page.Post(Changes("btnInsert"), fileControl:="fupImage", fileName:="banner.png", file:=Png())
        ' The banner is named after the new object's ID, its extension kept.
        Assert.Equal("FrontBanner_1.png", Stored(1, "ObjectImage"))
        Assert.Equal(Png(), File.ReadAllBytes(Path.Combine(WebRoot, "Banner", "FrontBanner_1.png")))

        ' Removes any file left by an earlier run, so the check below tests this run alone.
        File.Delete(Path.Combine(WebRoot, "Banner", "FrontBanner_2.png"))
        page.Open()
        page.Post(Changes("btnInsert"), fileControl:="fupImage", fileName:="notes.png", file:=System.Text.Encoding.ASCII.GetBytes("not an image"))
        ' Text bytes named .png are refused: object 2 is still saved, with no banner name and no
        ' file.
        Assert.Equal("", Stored(2, "ObjectImage"))
        Assert.False(File.Exists(Path.Combine(WebRoot, "Banner", "FrontBanner_2.png")))
    End Sub

    <Fact> Public Sub EditShowsEveryStoredField()
        Db.AddObject(7, "Parent", "C", True, False)
        Dim page As New PageClient
        page.Open()
        page.Post(Changes("btnInsert", Everything), fileControl:="fupImage", fileName:="banner.png", file:=Png())
        page.Open("?ID=8")
        Assert.Contains("Update Object", page.Html)
        Assert.Equal("8", page.Value("txtObjectID"))
        Assert.Matches("<input [^>]*disabled=""disabled""[^>]*txtObjectID|txtObjectID""[^>]*disabled=""disabled""", page.Html)
        ' hidImage carries the banner's name, and the editor's hidden value is URL-encoded, hence
        ' the decode.
        Assert.Equal("Title|Name|Asm|3|4|PT|MD|KW|FrontBanner_8.png|<p>Body</p>",
                     String.Join("|", From id In {"txtObjectTitle", "txtObjectName", "txtAssemblyName", "txtOrderNo", "txtSubOrderNo", "txtPageTitle", "txtMetaDescription", "txtPageKeywords", "hidImage", "txtPageContents"}
                                      Select If(id = "txtPageContents", Net.WebUtility.UrlDecode(page.Value(id)), page.Value(id))))
        Assert.Matches("selected=""selected"" value=""D""", Regex.Match(page.Html, "ddlRecordType""[\s\S]*?</select>").Value)
        Assert.Matches("selected=""selected"" value=""7""", Regex.Match(page.Html, "ddlParent""[\s\S]*?</select>").Value)
        Assert.Matches("selected=""selected"" value=""R""", Regex.Match(page.Html, "ddlObjectType""[\s\S]*?</select>").Value)
        ' IsActive was saved False, so its box renders unchecked.
        Assert.DoesNotMatch("ContentPlaceHolder1_chkIsActive""[^>]*checked", page.Html)
        Assert.Matches("ContentPlaceHolder1_chkIsFront""[^>]*checked", page.Html)
        Assert.Matches("ContentPlaceHolder1_chkIsStatic""[^>]*checked", page.Html)
    End Sub

    <Fact> Public Sub UpdateStoresTheChangesAndKeepsImageAndMapping()
        Dim page As New PageClient
        page.Open()
        ' Object 1 is saved with a banner, then mapped to action type 2 directly in the database.
        page.Post(Changes("btnInsert", "chkIsFront", "on"), fileControl:="fupImage", fileName:="banner.png", file:=Png())
        Db.Query("INSERT INTO tblObjectDtl (ObjectDtlID, ActionTypeID, ObjectID) VALUES (1, 2, 1)")
        page.Open("?ID=1")
        page.Post(Changes("btnInsert", "txtObjectTitle", "New title", "txtPageKeywords", "new, words", "txtOrderNo", "5"))
        ' A save with no new file keeps the stored banner name, and the update leaves the mapping
        ' and the single master row as they were.
        Assert.Equal("New title|new, words|5|FrontBanner_1.png", Stored(1, "ObjectTitle", "PageKeyword", "OrderNo", "ObjectImage"))
        Assert.Equal({2L}, From r As DataRow In Db.Query("SELECT ActionTypeID FROM tblObjectDtl WHERE ObjectID = 1").Rows Select CLng(r(0)))
        Assert.Equal(1, Db.Query("SELECT * FROM tblObjectMst").Rows.Count)

        ' Deleted by another user while open here: the mapping's check fails the commit.
        page.Open("?ID=1")
        ' Empties the tables after the edit form is rendered and before its save posts.
        Db.Reset()
        page.Post(Changes("btnInsert", "txtObjectTitle", "Lost"))
        Assert.Contains("Failed to save Data!", page.Html)
        ' Nothing of the failed save stays in tblObjectDtl.
        Assert.Equal(0, Db.Query("SELECT * FROM tblObjectDtl").Rows.Count)
    End Sub

    <Fact> Public Sub DeleteRemovesTheObjectAndItsMapping()
        Dim page As New PageClient
        For Each title As String In {"First", "Second"}
            page.Open()
            ' Each pass reopens the page for a fresh add form; the objects get IDs 1 and 2.
            page.Post(Changes("btnInsert", "txtObjectTitle", title, "chkIsFront", "on"))
        Next
        Db.Query("INSERT INTO tblObjectDtl (ObjectDtlID, ActionTypeID, ObjectID) VALUES (1, 2, 1)")
        page.Open()
        ' The rendered onclick is HTML-encoded, so the row is decoded before its confirm text and
        ' postback target are read.
        Dim row As String = Net.WebUtility.HtmlDecode(Regex.Match(page.Html, "ID=1""[\s\S]*?</tr>").Value)
        Assert.Contains("onclick=""return confirm('Are you sure you want to delete record');""", row)
        ' Posts the row's delete link as __doPostBack would, with no field changed.
        page.Post(New Dictionary(Of String, String), eventTarget:=Regex.Match(row, "__doPostBack\('([^']*)'").Groups(1).Value)
        Assert.Equal(0, Db.Query("SELECT * FROM tblObjectMst WHERE ObjectID = 1").Rows.Count)
        Assert.Equal(0, Db.Query("SELECT * FROM tblObjectDtl").Rows.Count)
        Assert.DoesNotContain("ID=1""", page.Html)
        Assert.Contains("ID=2""", page.Html)
    End Sub

    <Fact> Public Sub UploadPutsAnImageIntoTheEditorAndRefusesAnyOtherFile()
        Dim page As New PageClient
        page.Open()
        page.Post(Changes("btnUpload", "txtPageContents", "Text"), fileControl:="FileUpload1", fileName:="picture.png", file:=Png())
        ' The image tag the page appends to the editor text, its path built with backslashes from
        ' the uploaded name.
        Dim content As String = "Text<img src = '..\EditorImages\picture.png' alt = 'picture.png' />"
        Assert.Equal(content, Net.WebUtility.UrlDecode(page.Value("txtPageContents")))
        Assert.Equal(Png(), File.ReadAllBytes(Path.Combine(WebRoot, "EditorImages", "picture.png")))
        ' Post starts from the form as last rendered, so the editor content from the upload goes
        ' with the save and is stored as Description.
        page.Post(Changes("btnInsert"))
        Assert.Equal(content, Stored(1, "Description"))

        ' Clears a leftover from an earlier run before checking that the refused file is not
        ' written.
        File.Delete(Path.Combine(WebRoot, "EditorImages", "fake.png"))
        page.Open()
        page.Post(Changes("btnUpload", "txtPageContents", "Text"), fileControl:="FileUpload1", fileName:="fake.png", file:=System.Text.Encoding.ASCII.GetBytes("not an image"))
        ' A refused upload leaves the editor text as it was.
        Assert.Equal("Text", Net.WebUtility.UrlDecode(page.Value("txtPageContents")))
        Assert.False(File.Exists(Path.Combine(WebRoot, "EditorImages", "fake.png")))
    End Sub

    <Fact> Public Sub CancelReturnsToAFreshAddForm()
        Dim page As New PageClient
        page.Open()
        ' Only the typed title and the Cancel button are posted; Required is not added.
        page.Post(New Dictionary(Of String, String) From {{"txtObjectTitle", "Typed"}, {"btnCancel", "Cancel"}})
        Assert.Equal(PageClient.PageUrl, page.Url.ToString())
        Assert.Contains("Add Object", page.Html)
        ' An empty title box may render with no value attribute, which Value returns as Nothing.
        Assert.Equal("", If(page.Value("txtObjectTitle"), ""))
        Assert.Equal(0, Db.Query("SELECT * FROM tblObjectMst").Rows.Count)
    End Sub
End Class
