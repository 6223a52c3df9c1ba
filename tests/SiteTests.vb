Imports System.Text.RegularExpressions

'Each job of the damage page through the started site, as a user drives it
Public Class SiteTests
    ''' <summary>
    ''' The page shows dates as dd/MM/yyyy, so this is today as the page writes it.
    ''' </summary>
    Private ReadOnly Today As String = Date.Today.ToString("dd/MM/yyyy")

    'Signed in with an HO of its own, so that no other test's approved returns show
    Private Function SignedIn(Optional ByVal HoCode As String = Nothing) As SiteClient
        Dim site As New SiteClient
        ' Each SiteClient has its own cookie container and therefore its own session.
        site.SignIn(If(HoCode, Guid.NewGuid().ToString("N")))
        Return site
    End Function

    'Saves one line with a remark of its own and opens the list with the search bar
    Private Function SavedAndSearched(ByVal ItemName As String, ByVal Qty As String, ByRef Remark As String) As SiteClient
        Dim site As SiteClient = SignedIn()
        ' A Nothing remark is replaced with a unique one, which goes back to the caller through
        ' ByRef.
        If Remark Is Nothing Then Remark = "R" & Guid.NewGuid().ToString("N").Substring(0, 10)
        ' Pressing Save while a line is still typed saves that line too, as
        ' SaveSavesEveryLineIncludingTheOneStillTyped shows.
        site.AddLine(ItemName, Qty, Remark, "cmdSave")
        site.PostBack("btnSearch")
        Return site
    End Function

    'The Edit button of the listed line with that remark
    Private Function ListedEditButton(ByVal site As SiteClient, ByVal Remark As String) As String
        ' Finds the remark's cell, then the input named ...$ImgEdit in the next cell, and returns
        ' that name for PostBack. It returns an empty string when no listed line has the remark.
        Return Regex.Match(site.Html, Regex.Escape(Remark) & "\s*</td>\s*<td[^>]*>\s*<input[^>]*name=""([^""]*\$ImgEdit)""").Groups(1).Value
    End Function

    Private Function ListedRemarks(ByVal site As SiteClient) As String
        ' The match is lazy and single-line, so it takes only the first tbody, across line breaks.
        Return Regex.Match(site.Html, "<tbody>.*?</tbody>", RegexOptions.Singleline).Value
    End Function

    <Fact>
    Public Sub PageOpensAfterSignInWithTodayAsEntryDate()
        Dim site As New SiteClient
        site.Open(SiteClient.PagePath)
        ' HttpClient follows the redirect that CheckSession issues, so Url is where the visitor
        ' ended up.
        Assert.Equal("/Login.aspx", site.Url.AbsolutePath)
        site.SignIn("1")
        Assert.Equal(SiteClient.PagePath, site.Url.AbsolutePath)
        Assert.Contains("<label id=""lblvisitdate"">" & Today & "</label>", site.Html)
        Assert.Contains("<th style=""width:10%"">Damage Qty</th>", site.Html)
        Assert.Contains("$txtITEMS", site.Html)
    End Sub

    <Fact>
    Public Sub OpenListsTheHosApprovedReturnsWithoutEdit()
        Dim ho As String = Guid.NewGuid().ToString("N")
        Dim site As SiteClient = SignedIn(ho)
        Assert.Empty(site.GridItems())
        Assert.Contains("$imgAdd", site.Html)
        ' The return is written straight into the site's database, so the page must be opened
        ' again to show it.
        SiteClient.AddApprovedReturn(ho, "BL001", 4)
        site.Open(SiteClient.PagePath)
        Assert.Equal({"Blanket"}, site.GridItems())
        Assert.Equal("4", site.Value("hidDamageQty"))
        ' An approved return's Edit button is rendered inside a hidden div, so the user never sees
        ' it.
        Assert.Matches("<div style='display:none'>\s*<input[^>]*\$imgEdit""", site.Html)
        Assert.Contains("title='Approved'", site.Html)
    End Sub

    <Fact>
    Public Sub AddRowAddsNumberedLinesAfterItsChecks()
        Dim site As SiteClient = SignedIn()
        ' Each rejected Add below breaks one check, shows its own warning and adds nothing.
        site.PostBack(site.FieldName("imgAdd"))
        Assert.Contains("ShowError('Warning','Item Name cannot be blank');", site.Html)
        site.AddLine("Towel", "", "")
        Assert.Contains("ShowError('Warning','Quantity cannot be blank or 0 ');", site.Html)
        site.AddLine("Towel", "0", "")
        Assert.Contains("ShowError('Warning','Quantity cannot be blank or 0 ');", site.Html)
        ' The name is typed but its hidden item code is empty, as when the user types without
        ' picking from the list.
        site.PostBack(New Dictionary(Of String, String) From {{site.FieldName("txtITEMS"), "Towel"}, {site.FieldName("txtITEMhideList"), ""}, {site.FieldName("txtDamageQTY"), "1"}}, site.FieldName("imgAdd"))
        Assert.Contains("ShowError('Warning','Please enter a valid item');", site.Html)
        ' 61 is more than Towel's live stock, so the quantity is refused.
        site.AddLine("Towel", "61", "")
        Assert.Contains("ShowError('Warning','Damage quantiy should be less than the live stock');", site.Html)
        Assert.Empty(site.GridItems())

        site.AddLine("Towel", "2", "frayed")
        site.AddLine("Blanket", "1", "")
        Assert.Equal({"Towel", "Blanket"}, site.GridItems())
        ' Lines are numbered by position, 1 and 2.
        Assert.Equal({"1", "2"}, {site.Value("hidSLno", 0), site.Value("hidSLno", 1)})
        Assert.Equal("frayed", site.Value("hidRemarks"))
        site.AddLine("Towel", "1", "")
        ' An item already in the grid is refused even with another quantity.
        Assert.Contains("ShowError('Warning','Item already added');", site.Html)
        Assert.Equal(2, site.GridItems().Count)
    End Sub

    <Fact>
    Public Sub EditRowFillsTheEntryRowAndAddChangesThatLine()
        Dim site As SiteClient = SignedIn()
        site.AddLine("Towel", "2", "frayed")
        site.AddLine("Blanket", "1", "")
        site.PostBack(site.FieldName("imgEdit", 0))
        ' Edit copies the line into the entry row, and hidFootItemSlno holds the number of the
        ' line being edited, 1 here.
        Assert.Equal({"Towel", "2", "frayed", "1"}, {site.Value("txtITEMS"), site.Value("txtDamageQTY"), site.Value("txtRemarks"), site.Value("hidFootItemSlno")})
        site.PostBack(New Dictionary(Of String, String) From {{site.FieldName("txtDamageQTY"), "5"}}, site.FieldName("imgAdd"))
        Assert.Equal({"Towel", "Blanket"}, site.GridItems())
        Assert.Equal("5", site.Value("hidDamageQty", 0))
    End Sub

    <Fact>
    Public Sub DeleteRowRemovesThatLineAndNumbersTheRestAgain()
        Dim site As SiteClient = SignedIn()
        site.AddLine("Towel", "2", "")
        site.AddLine("Blanket", "1", "")
        site.PostBack(site.FieldName("imgDelete", 0))
        Assert.Equal({"Blanket"}, site.GridItems())
        ' After the delete, Blanket moves up to number 1.
        Assert.Equal("1", site.Value("hidSLno"))
    End Sub

    <Fact>
    Public Sub SaveSavesEveryLineIncludingTheOneStillTyped()
        Dim site As SiteClient = SignedIn()
        Dim remark As String = "R" & Guid.NewGuid().ToString("N").Substring(0, 10)
        site.AddLine("Towel", "2", remark)
        ' A typed line that fails its checks stops the whole save: nothing is saved and the grid
        ' keeps its Towel line.
        site.AddLine("Blanket", "0", remark, "cmdSave")
        Assert.Contains("ShowError('Warning','Quantity cannot be blank or 0 ');", site.Html)
        Assert.DoesNotContain("Saved Successfully", site.Html)
        Assert.Equal({"Towel"}, site.GridItems())
        site.AddLine("Blanket", "1", remark, "cmdSave")
        Assert.Contains("ShowError('Info','Damaged Item Saved Successfully ');", site.Html)
        ' A successful save clears the grid.
        Assert.Empty(site.GridItems())
        site.PostBack("cmdSave")
        Assert.Contains("ShowError('Warning','No Data to Save.');", site.Html)
        site.PostBack("btnSearch")
        ' Both lines, the grid's and the typed one, were saved with the remark, so it is listed
        ' twice.
        site.PostBack(New Dictionary(Of String, String) From {{"txtRemarksSearch", remark}}, "btnSerchlist")
        Assert.Equal(2, Regex.Matches(ListedRemarks(site), remark).Count)
    End Sub

    <Fact>
    Public Sub SearchListsSavedLinesWithEditDisabledForAmd()
        Dim remark As String = Nothing
        Dim site As SiteClient = SavedAndSearched("Towel", "3", remark)
        ' A listed line shows entry date, item, quantity and remark in that order, and the entry
        ' row is gone while the list is open.
        Assert.Matches("<td[^>]*>\s*" & Today & "\s*</td>\s*<td[^>]*>\s*Towel\s*</td>\s*<td[^>]*>\s*3\s*</td>\s*<td[^>]*>\s*" & remark, site.Html)
        Assert.DoesNotContain("$txtITEMS", site.Html)
        site = SavedAndSearched("Towel", "1", "AMD")
        ' A line whose remark is AMD gets a disabled Edit button, while the other line's button
        ' stays enabled.
        Assert.Matches("AMD\s*</td>\s*<td[^>]*>\s*<input[^>]*\$ImgEdit""[^>]*class=""aspNetDisabled ", site.Html)
        Assert.DoesNotMatch(remark & "\s*</td>\s*<td[^>]*>\s*<input[^>]*aspNetDisabled", site.Html)
    End Sub

    <Fact>
    Public Sub FilterNarrowsTheListByDateItemAndRemark()
        Dim remark As String = Nothing
        Dim site As SiteClient = SavedAndSearched("Patient Gown", "1", remark)
        Dim fragment As String = remark.Substring(1, 4)
        ' The search bar's fields are posted under their plain names, outside any repeater, with
        ' the same fragment each time.
        Dim filter = Sub(DateFrom As String, DateTo As String, ItemCode As String)
                         site.PostBack(New Dictionary(Of String, String) From {{"txtdatefrom", DateFrom}, {"txtdateto", DateTo}, {"itemcode", ItemCode}, {"txtRemarksSearch", fragment}}, "btnSerchlist")
                     End Sub
        ' Today to today with the right item code keeps the line; each of the next three calls
        ' sets one condition that excludes it.
        filter(Today, Today, "PG001")
        Assert.Contains(remark, ListedRemarks(site))
        filter(Date.Today.AddDays(1).ToString("dd/MM/yyyy"), "", "")
        Assert.DoesNotContain(remark, ListedRemarks(site))
        filter("", Date.Today.AddDays(-1).ToString("dd/MM/yyyy"), "")
        Assert.DoesNotContain(remark, ListedRemarks(site))
        filter("", "", "TW001")
        Assert.DoesNotContain(remark, ListedRemarks(site))
        ' A day that does not exist fails parsing as a start date.
        filter("31/02/2026", "", "")
        Assert.Contains("ShowError('Error','Invalid Reference Date');", site.Html)
        ' Year-first text is not the page's dd/MM/yyyy form, so the end date is refused.
        filter("", "2026-12-01", "")
        Assert.Contains("ShowError('Error','Invalid Entry Date');", site.Html)
    End Sub

    <Fact>
    Public Sub SavedLineOpensChangesAndIsCancelledWhenDeleted()
        Dim remark As String = Nothing
        Dim site As SiteClient = SavedAndSearched("Pillow Cover", "2", remark)
        site.PostBack(ListedEditButton(site, remark))
        Assert.Equal({"Pillow Cover"}, site.GridItems())
        ' hdnoldslno holds the saved line's serial, and the later save updates that line rather
        ' than inserting a new one.
        Dim slno As String = site.Value("hdnoldslno")
        site.PostBack(site.FieldName("imgEdit"))
        site.PostBack(New Dictionary(Of String, String) From {{site.FieldName("txtDamageQTY"), "7"}}, site.FieldName("imgAdd"))
        site.PostBack("cmdSave")
        Assert.Contains("ShowError('Info','Damaged Item Saved Successfully ');", site.Html)

        ' Opening the page with LDN_SLNO loads that saved line directly, now with quantity 7 and
        ' its remark kept.
        site.Open(SiteClient.PagePath & "?LDN_SLNO=" & slno)
        Assert.Equal({"Pillow Cover"}, site.GridItems())
        Assert.Equal({"7", remark}, {site.Value("hidDamageQty"), site.Value("hidRemarks")})
        ' Deleting the line from the grid and then saving cancels it, so the list no longer shows
        ' it.
        site.PostBack(site.FieldName("imgDelete"))
        site.PostBack("cmdSave")
        Assert.Contains("ShowError('Info','Damaged Item Saved Successfully ');", site.Html)
        site.PostBack("btnSearch")
        Assert.DoesNotContain(remark, ListedRemarks(site))
    End Sub

    <Fact>
    Public Sub CloseOnTheSearchBarReturnsToTheEntryGrid()
        Dim site As SiteClient = SignedIn()
        site.PostBack("btnSearch")
        Assert.Contains("id=""txtdatefrom""", site.Html)
        ' Close hides the search bar and brings back the entry row and the date label.
        site.PostBack("btnClose")
        Assert.DoesNotContain("id=""txtdatefrom""", site.Html)
        Assert.Contains("$imgAdd", site.Html)
        Assert.Contains("id=""lblvisitdate""", site.Html)
    End Sub
End Class
