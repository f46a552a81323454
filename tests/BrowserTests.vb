''' <summary>
''' The page's client side in headless Chromium (Debian's chromium and chromium-driver), through the
''' page's own buttons and UpdatePanel postbacks, with the rows of tests/data.sql.
''' </summary>
Public Class BrowserTests
    Implements IDisposable

    ''' <summary>
    ''' A new driver and browser are started for each test instance and quit in Dispose, so every
    ''' test signs in on its own and starts from a freshly opened page.
    ''' </summary>
    Private ReadOnly _driver As ChromeDriver
    Private ReadOnly _wait As WebDriverWait

    ''' <summary>Opens the page, which sends the browser to the sign-in stand-in and back.</summary>
    Public Sub New()
        Dim options As New ChromeOptions With {.BinaryLocation = "/usr/bin/chromium"}
        options.AddArguments("--headless", "--no-sandbox", "--disable-gpu", "--disable-quic", "--no-first-run",
                             "--disable-background-networking", "--disable-component-update", "--disable-sync")
        _driver = New ChromeDriver(ChromeDriverService.CreateDefaultService("/usr/bin", "chromedriver"), options)
        _wait = New WebDriverWait(_driver, TimeSpan.FromSeconds(15))
        ' Until keeps polling for up to 15 seconds while these exceptions are thrown, so it can
        ' wait both for an alert that has not opened yet and for elements that an UpdatePanel
        ' postback has just replaced.
        _wait.IgnoreExceptionTypes(GetType(NoAlertPresentException), GetType(StaleElementReferenceException))
        ' Without a session the page redirects to Login.aspx with its ReturnUrl; typing T1 and
        ' Enter posts that form, and seeing btnSearch confirms the browser came back to the page.
        _driver.Navigate().GoToUrl(PageClient.Site & PageClient.PagePath)
        _driver.FindElement(By.Name("HoCode")).SendKeys("T1" & Keys.Enter)
        _wait.Until(Function(d) d.FindElement(By.Id("btnSearch")))
    End Sub

    ''' <summary>
    ''' The search mode is left at its default, and nothing is awaited here, so each caller waits
    ''' for the element that its case should produce.
    ''' </summary>
    Private Sub Search(ptNo As String)
        _driver.FindElement(By.Id("txtPtNo")).SendKeys(ptNo)
        _driver.FindElement(By.Id("btnSearch")).Click()
    End Sub

    <Fact>
    Public Sub SearchListsItsRowsUnderDataTables()
        Search("tq12")
        _wait.Until(Function(d) d.FindElement(By.Id("tblSurgeryList_wrapper")))
        ' Four rows for "tq12" are the same four numbers that PageTests expects for the AW mode.
        Assert.Equal(4, _driver.FindElements(By.CssSelector("#tblSurgeryList tbody tr")).Count)
        Assert.False(_driver.FindElement(By.Id("divNoData")).Displayed)
    End Sub

    <Fact>
    Public Sub SearchWithNoMatchShowsNoResultFound()
        Search("nosuch")
        _wait.Until(Function(d) d.FindElement(By.Id("divNoData")).Displayed)
        Assert.Equal("No Result Found !", _driver.FindElement(By.Id("divNoData")).Text)
    End Sub

    <Fact>
    Public Sub SearchWithBothBoxesEmptyShowsTheWarning()
        _driver.FindElement(By.Id("btnSearch")).Click()
        ' SwitchTo().Alert() throws NoAlertPresentException until the warning opens, and the wait
        ' ignores that exception.
        Dim warning = _wait.Until(Function(d) d.SwitchTo().Alert())
        Assert.Contains("Please Enter At Least One Criteria", warning.Text)
        warning.Accept()
    End Sub

    <Fact>
    Public Sub ClickOnARowMarksItAndKeepsItsSerial()
        Search("tq12")
        Dim rows = _wait.Until(Function(d) d.FindElement(By.Id("tblSurgeryList_wrapper"))).FindElements(By.CssSelector("tbody tr"))
        ' The third cell is clicked, which is the patient name column in PageTests' rows.
        rows(0).FindElement(By.CssSelector("td:nth-child(3)")).Click()
        rows(1).FindElement(By.CssSelector("td:nth-child(3)")).Click()

        ' The first row returns to normal weight once the second is clicked, so only one row is
        ' marked at a time.
        Assert.Equal("400", rows(0).GetCssValue("font-weight"))
        Assert.Equal("700", rows(1).GetCssValue("font-weight"))
        Assert.Equal("rgba(255, 214, 139, 0.91)", rows(1).GetCssValue("background-color"))
        ' The ends-with selector finds the row's hidden serial field whatever prefix its container
        ' adds to the name.
        Assert.Equal(rows(1).FindElement(By.CssSelector("input[name$='hidSlno']")).GetDomProperty("value"),
                     _driver.FindElement(By.Id("hidBmcSlnoCommon")).GetDomProperty("value"))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _driver.Quit()
    End Sub

End Class
