Imports OpenQA.Selenium
Imports OpenQA.Selenium.Chrome

''' <summary>
''' The served page in headless Chromium (Debian's chromium and chromium-driver), with the rows of
''' prefix 73.
''' </summary>
Public Class BrowserTests

    Shared Sub New()
        TestData.Seed("73")
    End Sub

    Private Shared Function Shown(ByVal driver As IWebDriver) As String
        Return String.Join(",", driver.FindElements(By.CssSelector("#tblRequisitionStatus tbody tr td:nth-child(2)")).Select(Function(td) td.Text.Trim()))
    End Function

    ''' <summary>Polls for up to 15 seconds until the condition holds; a partial postback may replace elements meanwhile.</summary>
    Private Shared Sub WaitUntil(ByVal condition As Func(Of Boolean))
        Dim dtEnd As Date = Date.Now.AddSeconds(15)
        Do
            Try
                If condition() Then Return
            Catch ex As StaleElementReferenceException
            End Try
            Threading.Thread.Sleep(200)
        Loop While Date.Now < dtEnd
        Assert.True(condition(), "timed out")
    End Sub

    <Fact>
    Public Sub PickerSearchDocNoWarningAndDownloadsWorkInTheBrowser()
        Dim strDownloads As String = Path.Combine(Path.GetTempPath(), "requisition-downloads-" & Guid.NewGuid().ToString("N"))
        Dim options As New ChromeOptions With {.BinaryLocation = "/usr/bin/chromium"}
        options.AddArguments("--headless", "--no-sandbox", "--disable-gpu", "--disable-background-networking")
        options.AddUserProfilePreference("download.default_directory", strDownloads)
        Using driver As New ChromeDriver(ChromeDriverService.CreateDefaultService("/usr/bin", "chromedriver"), options)
            driver.Navigate().GoToUrl(PageClient.SiteUrl & "/Login.aspx?UserName=Tester&UserCode=U73A&HoCode=C73A&IndentOutletCode=O73A")
            WaitUntil(Function() Shown(driver) = "073003,073001")

            ' Letters are refused in Doc #, and Enter there searches.
            Dim docNo As IWebElement = driver.FindElement(By.Id("txtdocno"))
            docNo.SendKeys("7x30o03" & Keys.Enter)
            WaitUntil(Function() Shown(driver) = "073003")
            Assert.Equal("073003", driver.FindElement(By.Id("txtdocno")).GetAttribute("value"))

            ' A search that finds nothing shows the warning.
            driver.FindElement(By.Id("txtdocno")).Clear()
            driver.FindElement(By.Id("txtdocno")).SendKeys("99999" & Keys.Enter)
            WaitUntil(Function() driver.FindElements(By.CssSelector(".ui-dialog")).Any(Function(e) e.Displayed))
            Dim dialog As IWebElement = driver.FindElement(By.CssSelector(".ui-dialog"))
            Assert.Contains("No Data Found", dialog.Text)
            dialog.FindElement(By.TagName("button")).Click()

            ' What is typed in Item Code is what Search filters by; Clear resets the filters.
            driver.FindElement(By.Id("txtdocno")).Clear()
            driver.FindElement(By.Id("txt_ItemCode")).SendKeys("I73B" & Keys.Enter)
            WaitUntil(Function() Shown(driver) = "073003")
            driver.FindElement(By.Id("btnCancel")).Click()
            WaitUntil(Function() Shown(driver) = "073003,073002,073001")

            ' The picker still works after partial postbacks, and a picked date refills the list.
            Dim dtPick As Date = Date.Today.AddDays(-2)
            driver.FindElement(By.Id("txtFDate")).Click()
            If dtPick.Month <> Date.Today.AddDays(-7).Month Then driver.FindElement(By.CssSelector(".ui-datepicker-next")).Click()
            driver.FindElement(By.XPath("//td[@data-handler='selectDay']/a[text()='" & dtPick.Day & "']")).Click()
            WaitUntil(Function() Shown(driver) = "073001")
            Assert.Equal(Format(dtPick, "dd/MM/yyyy"), driver.FindElement(By.Id("txtFDate")).GetAttribute("value"))

            ' Excel and Word download their files.
            driver.FindElement(By.Id("imgbtn_excel")).Click()
            WaitUntil(Function() File.Exists(Path.Combine(strDownloads, "RequisitionStatus.xls")))
            driver.FindElement(By.Id("btnWord")).Click()
            WaitUntil(Function() File.Exists(Path.Combine(strDownloads, "RequisitioStatus.doc")))
            Assert.Contains("073001", File.ReadAllText(Path.Combine(strDownloads, "RequisitionStatus.xls")))

            ' Print downloads the list on screen, between its title and the date line.
            driver.FindElement(By.Id("btnPrint")).Click()
            WaitUntil(Function() File.Exists(Path.Combine(strDownloads, "PendingPrerequestList.doc")))
            Dim strPrint As String = File.ReadAllText(Path.Combine(strDownloads, "PendingPrerequestList.doc"))
            Dim iList As Integer = strPrint.IndexOf("Requisition Status</b>")
            Assert.InRange(strPrint.IndexOf("073001", iList), iList, strPrint.IndexOf("Date and Time :"))
        End Using
    End Sub

End Class
