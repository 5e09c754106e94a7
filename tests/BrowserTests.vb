Imports OpenQA.Selenium
Imports OpenQA.Selenium.Chrome
Imports Xunit

''' <summary>
''' What the page does in the browser itself, in Debian's headless Chromium.
''' </summary>
Public Class BrowserTests
    Public Sub New()
        Db.Reset()
    End Sub

    Private Shared Function Browser() As ChromeDriver
        Dim options As New ChromeOptions With {.BinaryLocation = "/usr/bin/chromium"}
        options.AddArguments("--headless", "--no-sandbox", "--disable-gpu", "--disable-quic", "--no-first-run", "--disable-background-networking", "--disable-component-update", "--disable-sync")
        Dim service As ChromeDriverService = ChromeDriverService.CreateDefaultService("/usr/bin", "chromedriver")
        service.HideCommandPromptWindow = True
        Dim driver As New ChromeDriver(service, options)
        driver.Manage().Timeouts().ImplicitWait = TimeSpan.FromSeconds(10)
        ' Cookies can be added only for the domain of the open page, so the page is opened once,
        ' the CompanyID cookie added, and the page opened again to send it.
        driver.Manage().Cookies.DeleteAllCookies()
        driver.Navigate().GoToUrl(PageClient.PageUrl)
        driver.Manage().Cookies.AddCookie(New Cookie("CompanyID", "1"))
        driver.Navigate().GoToUrl(PageClient.PageUrl)
        Return driver
    End Function

    <Fact> Public Sub ValidatorsStopSaveUntilTitleAndRecordTypeAreGiven()
        Using driver As ChromeDriver = Browser()
            ' The master page's content placeholder prefixes each control's client ID.
            Dim find = Function(id As String) driver.FindElement(By.Id("ctl00_ContentPlaceHolder1_" & id))
            find("btnInsert").Click()
            ' With an empty title rfvUserName shows and the save does not post; once a title is
            ' typed, rfvPassword still shows and no row is stored.
            Assert.True(find("rfvUserName").Displayed)
            find("txtObjectTitle").SendKeys("Title")
            find("btnInsert").Click()
            Assert.True(find("rfvPassword").Displayed)
            Assert.Equal(0, Db.Query("SELECT * FROM tblObjectMst").Rows.Count)

            find("ddlRecordType").FindElement(By.CssSelector("option[value='C']")).Click()
            find("chkIsFront").Click()
            ' The markup and the ampersand go through the editor's client-side encoding and must
            ' come back unchanged as the stored Description.
            find("txtPageContents_text").SendKeys("<p>Typed & kept</p>")
            find("btnInsert").Click()
            ' FindElement waits up to the 10-second implicit wait for the reloaded list's link and
            ' throws if it never appears, so the read below runs after the save.
            driver.FindElement(By.LinkText("1"))
            Assert.Equal("Title|<p>Typed & kept</p>", String.Join("|", Db.Query("SELECT ObjectTitle, Description FROM tblObjectMst").Rows(0).ItemArray))
        End Using
    End Sub
End Class
