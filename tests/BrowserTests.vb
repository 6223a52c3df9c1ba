Imports OpenQA.Selenium
Imports OpenQA.Selenium.Chrome
Imports OpenQA.Selenium.Support.UI

'The damage page in headless Chromium, as a user drives it
Public Class BrowserTests
    Implements IDisposable
    Private ReadOnly Driver As ChromeDriver
    Private ReadOnly Wait As WebDriverWait

    ''' <summary>
    ''' Each test gets its own browser with its own profile folder, so no cookies or session carry
    ''' over. It signs in with a random HO code so that HO 1's seeded approved return stays off its
    ''' grid, and it returns once the entry row's item box exists.
    ''' </summary>
    Public Sub New()
        Dim options As New ChromeOptions With {.BinaryLocation = "/usr/bin/chromium"}
        options.AddArguments("--headless", "--no-sandbox", "--disable-gpu", "--disable-quic", "--no-first-run", "--disable-background-networking",
                             "--disable-component-update", "--disable-sync", "--user-data-dir=" & IO.Path.Combine(IO.Path.GetTempPath(), "chromium-" & Guid.NewGuid().ToString("N")))
        ' Browser console entries are kept so that a test can check the page loaded without script
        ' errors.
        options.SetLoggingPreference(LogType.Browser, LogLevel.All)
        Driver = New ChromeDriver(ChromeDriverService.CreateDefaultService("/usr/bin", "chromedriver"), options)
        Wait = New WebDriverWait(Driver, TimeSpan.FromSeconds(10))
        ' Postbacks replace elements while a condition is being polled; a stale element then means
        ' poll again rather than fail.
        Wait.IgnoreExceptionTypes(GetType(StaleElementReferenceException))
        Driver.Navigate().GoToUrl(SiteClient.SiteUrl & "/Login.aspx")
        ' The sign-in form fills HO code with "1", and SendKeys alone would append to it.
        Driver.FindElement(By.Name("HoCode")).Clear()
        Driver.FindElement(By.Name("HoCode")).SendKeys(Guid.NewGuid().ToString("N"))
        Driver.FindElement(By.CssSelector("input[type=submit]")).Click()
        Wait.Until(Function(d) d.FindElements(By.Id("rptItemSelection_txtITEMS")).Count > 0)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Driver.Quit()
    End Sub

    Private Function Find(ByVal Css As String) As IWebElement
        ' FirstOrDefault yields Nothing until a matching element is displayed, and Until keeps
        ' polling while it gets Nothing. Hidden matches are therefore skipped, and a missing
        ' element fails after ten seconds.
        Return Wait.Until(Function(d) d.FindElements(By.CssSelector(Css)).FirstOrDefault(Function(e) e.Displayed))
    End Function

    'Clicks and waits until the partial postback has replaced the panel
    Private Sub ClickAndWait(ByVal Element As IWebElement)
        Element.Click()
        ' The clicked element turns stale once the panel is replaced, and its TagName, never
        ' Nothing on a live element, then throws. The exception is caught here because the wait's
        ' ignore list would otherwise just keep polling. A click that does not replace the element
        ' times out.
        Wait.Until(Function(d)
                       Try
                           Return Element.TagName Is Nothing
                       Catch ex As StaleElementReferenceException
                           Return True
                       End Try
                   End Function)
    End Sub

    'Types part of an item's name into a box and picks the item from the autocomplete
    Private Sub Pick(ByVal Box As String, ByVal Typed As String, ByVal ItemName As String)
        Find(Box).SendKeys(Typed)
        ' Clicks the first displayed suggestion, so Typed must put the wanted item first; the
        ' assert then checks that the box took its full name.
        Find(".ui-autocomplete li").Click()
        Assert.Equal(ItemName, Find(Box).GetAttribute("value"))
    End Sub

    Private Sub AddLine(ByVal Typed As String, ByVal ItemName As String, ByVal Qty As String)
        Pick("#rptItemSelection_txtITEMS", Typed, ItemName)
        Find("#rptItemSelection_txtDamageQTY").SendKeys(Qty)
        ' After the repeater's prefix, the ids end with _imgAdd, hence the suffix match.
        ClickAndWait(Find("input[id$=_imgAdd]"))
    End Sub

    Private Function Message() As String
        Return Find("#divMessage").Text
    End Function

    Private Function Grid() As String
        Return Find("#tblItemSelection tbody").Text
    End Function

    <Fact>
    Public Sub ItemIsPickedByPartOfItsNameAndAdded()
        ' Failed resource loads are tolerated; any other severe console entry at page load fails
        ' the test.
        Assert.Empty(Driver.Manage().Logs.GetLog(LogType.Browser).Where(Function(l) l.Level = LogLevel.Severe AndAlso Not l.Message.Contains("Failed to load resource")))
        AddLine("wel", "Towel", "2")
        Assert.Contains("Towel", Grid())
        ' Typed without a pick from the list, the name has no item code behind it, so Add must
        ' reject it.
        Find("#rptItemSelection_txtITEMS").SendKeys("Blanket")
        Find("#rptItemSelection_txtDamageQTY").SendKeys("x1")
        ' The quantity box keeps only the digit of "x1".
        Assert.Equal("1", Find("#rptItemSelection_txtDamageQTY").GetAttribute("value"))
        ClickAndWait(Find("input[id$=_imgAdd]"))
        Assert.Equal("Please enter a valid item", Message())
    End Sub

    <Fact>
    Public Sub LineIsEditedAndDeletedAndClearEmptiesTheEntryRow()
        AddLine("wel", "Towel", "2")
        AddLine("lank", "Blanket", "1")
        ClickAndWait(Find("input[id*=_imgEdit]"))
        Assert.Equal("Towel", Find("#rptItemSelection_txtITEMS").GetAttribute("value"))
        Find("#rptItemSelection_txtDamageQTY").Clear()
        Find("#rptItemSelection_txtDamageQTY").SendKeys("5")
        ' After Edit, Add changes the Towel line in place instead of adding a second one.
        ClickAndWait(Find("input[id$=_imgAdd]"))
        Assert.Matches("Towel\s+5", Grid())
        ClickAndWait(Find("input[id*=_imgDelete]"))
        Assert.DoesNotContain("Towel", Grid())
        Pick("#rptItemSelection_txtITEMS", "Bed", "Bed Sheet")
        Find("#rptItemSelection_txtDamageQTY").SendKeys("3")
        Find("#rptItemSelection_txtRemarks").SendKeys("torn")
        ' Clear empties the row in the browser without a postback, so the test polls for the empty
        ' values instead of using ClickAndWait.
        Find("input[id$=_imgClear]").Click()
        Wait.Until(Function(d) Find("#rptItemSelection_txtITEMS").GetAttribute("value") = "" AndAlso Find("#rptItemSelection_txtRemarks").GetAttribute("value") = "")
        Assert.Equal("", Find("#rptItemSelection_txtDamageQTY").GetAttribute("value"))
    End Sub

    <Fact>
    Public Sub SavedLineIsSearchedFilteredAndOpened()
        ' A unique remark keeps this run's saved line apart from any other lines in the site's
        ' database.
        Dim remark As String = "B" & Guid.NewGuid().ToString("N").Substring(0, 10)
        AddLine("gown", "Patient Gown", "1")
        ClickAndWait(Find("input[id*=_imgEdit]"))
        Find("#rptItemSelection_txtRemarks").SendKeys(remark)
        ClickAndWait(Find("input[id$=_imgAdd]"))
        ClickAndWait(Find("#cmdSave"))
        Assert.Equal("Damaged Item Saved Successfully", Message())
        ClickAndWait(Find("#btnSearch"))
        ' The paginator shows that the list was set up as a DataTables table.
        Assert.NotNull(Find("#tblDamageList_wrapper .dataTables_paginate"))

        Find("#txtdatefrom").Click()
        ' Picks today in the date picker, which writes the date as dd/MM/yyyy.
        Find(".xdsoft_datetimepicker .xdsoft_today").Click()
        Assert.Equal(Date.Today.ToString("dd/MM/yyyy"), Find("#txtdatefrom").GetAttribute("value"))
        Pick("#Search_txtitems", "gown", "Patient Gown")
        Find("#txtRemarksSearch").SendKeys(remark.Substring(1, 4))
        ClickAndWait(Find("#btnSerchlist"))
        ' FindElements is not waited on here, because ClickAndWait has already waited for the
        ' filtered list.
        Assert.Equal(1, Driver.FindElements(By.CssSelector("#tblDamageList tbody tr")).Count)
        Assert.Contains(remark, Find("#tblDamageList tbody").Text)

        ClickAndWait(Find("#tblDamageList input[id*=ImgEdit]"))
        Assert.Contains(remark, Grid())
        ' Opening the search bar again and closing it must leave a working entry row behind.
        ClickAndWait(Find("#btnSearch"))
        ClickAndWait(Find("#btnClose"))
        AddLine("lank", "Blanket", "1")
        Assert.Contains("Blanket", Grid())
    End Sub
End Class
