Imports OpenQA.Selenium
Imports OpenQA.Selenium.Chrome
Imports OpenQA.Selenium.Interactions
Imports OpenQA.Selenium.Support.UI

''' <summary>The page's scripts in Debian's Chromium against the started site.</summary>
Public Class BrowserTests
    <Fact>
    Public Sub DoubleClickOnAFoundRefund_HandsItToTheParentFrame()
        ' A fresh hospital code keeps this test's refund apart from other tests' rows.
        Dim hospital As String = NewHospital()
        ' Refund 000005 in the new hospital. The search below types 5, which the page pads to
        ' 000005.
        AddRefund(hospital, NewNumber(10), "Ann Lee", "000001", "000005", #12/15/2026#, 10D)
        Dim options As New ChromeOptions With {.BinaryLocation = "/usr/bin/chromium"}
        options.AddArguments("--headless", "--no-sandbox", "--disable-gpu", "--disable-quic", "--no-first-run",
                             "--disable-background-networking", "--disable-component-update", "--disable-sync")
        options.SetLoggingPreference(LogType.Browser, LogLevel.All)
        Using driver As New ChromeDriver(ChromeDriverService.CreateDefaultService("/usr/bin", "chromedriver"), options)
            ' Without a session the site first shows the sign-in form. Typing the hospital code
            ' and pressing Enter submits it and returns to the refund search page.
            driver.Navigate().GoToUrl(Site.PageUrl)
            driver.FindElement(By.Name("HoCode")).SendKeys(hospital & Keys.Enter)
            driver.FindElement(By.Id("txtRefund")).SendKeys("5" & Keys.Enter)
            ' Waits up to ten seconds for the asynchronous search. Skip(1) passes over the grid's
            ' header row, and FirstOrDefault gives Nothing until a data row exists, which keeps
            ' the wait polling.
            Dim row As IWebElement = New WebDriverWait(driver, TimeSpan.FromSeconds(10)).Until(
                Function(d) d.FindElements(By.CssSelector("#grdPatients tr")).Skip(1).FirstOrDefault())
            ' Adds the CallingPageDiv element whose src the double-click is expected to set, so
            ' the assertion below has an element to read.
            driver.ExecuteScript("$('body').append('<div id=""CallingPageDiv""></div>')")
            Call New Actions(driver).DoubleClick(row).Perform()
            Assert.Contains("row_selected", row.GetAttribute("class"))
            Assert.Equal("../OP/AdvanceRefund.aspx?RfSlno=" & hospital & "-000005&Module=OP",
                         driver.FindElement(By.Id("CallingPageDiv")).GetAttribute("src"))
            ' Any severe console message other than the missing favicon fails the test, so script
            ' errors in the handler are caught.
            Assert.Empty(driver.Manage().Logs.GetLog(LogType.Browser).Where(Function(entry) entry.Level = LogLevel.Severe AndAlso Not entry.Message.Contains("favicon.ico")))
        End Using
    End Sub
End Class
