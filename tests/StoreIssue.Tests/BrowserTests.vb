Imports OpenQA.Selenium
Imports OpenQA.Selenium.Chrome
Imports OpenQA.Selenium.Support.UI
Imports Xunit

''' <summary>
''' The page's own script in headless Chromium (Debian's chromium and chromium-driver): Enter in
''' Req# searches, warnings show on the page, and Show views a saved issue.
''' </summary>
Public Class BrowserTests

    <Fact>
    Public Sub EnterSearchesAndShowViewsASavedIssue()
        Settings()
        Dim item As String = AddItem((10, 100, 3, 2), (10, 200, 3, 2))
        ' Requests 20 of the item with none supplied, so the line has a balance and the search
        ' lists it.
        Dim number As String = AddRequisition({(item, 20, 0)})
        ' Chromium runs without a window, and the disabled background features keep it from making
        ' its own network requests during the test.
        Dim options As New ChromeOptions With {.BinaryLocation = "/usr/bin/chromium"}
        options.AddArguments("--headless", "--no-sandbox", "--disable-gpu", "--disable-background-networking",
                             "--disable-component-update", "--disable-sync", "--no-first-run")
        Using browser As New ChromeDriver(ChromeDriverService.CreateDefaultService("/usr/bin", "chromedriver"), options)
            Dim wait As New WebDriverWait(browser, TimeSpan.FromSeconds(10))
            wait.IgnoreExceptionTypes(GetType(StaleElementReferenceException))   ' the UpdatePanel replaces its elements
            browser.Navigate().GoToUrl(PageSession.Address)

            ' Enter in the box starts the search with no button click; the answer comes back
            ' asynchronously, so the next line waits until the grid has a cell.
            browser.FindElement(By.Id("txtreqno")).SendKeys(number & Keys.Enter)
            wait.Until(Function(d) d.FindElements(By.CssSelector("#gvStoreitem td")).Count > 0)
            Assert.Contains("Item " & item, browser.FindElement(By.Id("gvStoreitem")).Text)

            browser.FindElement(By.Id("txtreqno")).Clear()
            ' A number that matches no requisition must put the warning into divMessage rather
            ' than an alert, so the test reads it from the page.
            browser.FindElement(By.Id("txtreqno")).SendKeys("NO-SUCH" & Keys.Enter)
            wait.Until(Function(d) d.FindElement(By.Id("divMessage")).Displayed)
            Assert.Equal("Warning: Invalid Requisition Number", browser.FindElement(By.Id("divMessage")).Text)

            ' Issue serial 1 is expected to load a saved issue numbered 000165; waiting on that
            ' label covers the asynchronous postback, and Save must then be disabled.
            browser.FindElement(By.Id("txtissueno")).SendKeys("1")
            browser.FindElement(By.Id("btnshow")).Click()
            wait.Until(Function(d) d.FindElement(By.Id("lblissueno")).Text = "000165")
            Assert.False(browser.FindElement(By.Id("btSave")).Enabled)
        End Using
    End Sub

End Class
