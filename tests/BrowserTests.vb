' The page's browser scripts, in Debian's chromium driven headless through chromedriver.
Public Class BrowserTests
    <Fact>
    Public Sub PickingAFromDateSearchesThatRangeAndRefundNoTakesOnlyDigits()
        ' One refund falls on the first of last month at 09:00 and one on the day before, so only
        ' the first lies in a range starting on the first.
        Dim firstOfLastMonth As DateTime = New DateTime(DateTime.Today.Year, DateTime.Today.Month, 1).AddMonths(-1)
        Dim patientNo As String = AddPatient(NewId(8))
        Dim inRange As String = AddRefund(patientNo, firstOfLastMonth.AddHours(9))
        Dim beforeRange As String = AddRefund(patientNo, firstOfLastMonth.AddDays(-1))

        Dim service As OpenQA.Selenium.Chrome.ChromeDriverService = OpenQA.Selenium.Chrome.ChromeDriverService.CreateDefaultService("/usr/bin", "chromedriver")
        Dim options As New OpenQA.Selenium.Chrome.ChromeOptions With {.BinaryLocation = "/usr/bin/chromium"}
        options.AddArguments("--headless", "--no-sandbox", "--disable-gpu", "--disable-background-networking", "--disable-component-update", "--disable-sync", "--no-first-run")
        Using browser As New OpenQA.Selenium.Chrome.ChromeDriver(service, options)
            browser.Navigate().GoToUrl(PageUrl)
            ' The opening list covers only today, so the older refund is absent before any search.
            Assert.Empty(browser.FindElements(OpenQA.Selenium.By.XPath("//td[.='" & inRange & "']")))

            browser.FindElement(OpenQA.Selenium.By.Id("txtRefrmdate")).Click()
            ' The prev arrow moves the picker back one month, and excluding cells with class old
            ' picks that month's 1st rather than a trailing day of the month before.
            browser.FindElement(OpenQA.Selenium.By.CssSelector(".datepicker-days th.prev")).Click()
            browser.FindElement(OpenQA.Selenium.By.XPath("//div[contains(@class,'datepicker-days')]//td[contains(@class,'day') and not(contains(@class,'old')) and .='1']")).Click()
            ' The picker must write the date in the dd/MM/yyyy form the server parses exactly.
            Assert.Equal(DateText(firstOfLastMonth),
                         browser.FindElement(OpenQA.Selenium.By.Id("txtRefrmdate")).GetAttribute("value"))
            browser.FindElement(OpenQA.Selenium.By.Id("btnPatientSearch")).Click()

            ' The search is a postback, so the test waits up to 20 seconds for the new grid.
            Dim wait As New OpenQA.Selenium.Support.UI.WebDriverWait(browser, TimeSpan.FromSeconds(20))
            wait.Until(Function(driver) driver.FindElements(OpenQA.Selenium.By.XPath("//td[.='" & inRange & "']")).Count > 0)
            Assert.Empty(browser.FindElements(OpenQA.Selenium.By.XPath("//td[.='" & beforeRange & "']")))
            ' The picker must still open on the to box after the postback has rebuilt the page.
            browser.FindElement(OpenQA.Selenium.By.Id("txtReTodate")).Click()
            Assert.True(browser.FindElement(OpenQA.Selenium.By.CssSelector(".datepicker")).Displayed)

            Dim refundNo As OpenQA.Selenium.IWebElement = browser.FindElement(OpenQA.Selenium.By.Id("txtRefund"))
            ' Typing 1a2B3 must leave only 123, so the refund box is expected to drop anything
            ' that is not a digit.
            refundNo.SendKeys("1a2B3")
            Assert.Equal("123", refundNo.GetAttribute("value"))
        End Using
    End Sub
End Class
