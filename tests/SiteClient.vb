Imports System.Net
Imports System.Net.Http
Imports System.Text.RegularExpressions
Imports System.Web.Script.Serialization
Imports Mono.Data.Sqlite

'Drives the started site as a browser does: sign-in, then the damage page's own postbacks with its form fields
Public Class SiteClient
    Public Shared ReadOnly SiteUrl As String = If(Environment.GetEnvironmentVariable("SITE_URL"), "http://127.0.0.1:8080")
    Public Const PagePath As String = "/Laundry/LaundryItemDamage.aspx"
    Private ReadOnly Client As New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer})
    Public Property Html As String
    Public Property Url As Uri

    Public Sub Open(ByVal Path As String)
        Receive(Client.GetAsync(SiteUrl & Path).Result)
    End Sub

    Public Sub SignIn(ByVal HoCode As String)
        Receive(Client.PostAsync(SiteUrl & "/Login.aspx", New FormUrlEncodedContent(New Dictionary(Of String, String) From {{"UserCode", "tester"}, {"HoCode", HoCode}})).Result)
    End Sub

    'Types an item into the entry row as the autocomplete fills it from the item lookup, then presses Button (Add by default)
    Public Sub AddLine(ByVal ItemName As String, ByVal Qty As String, ByVal Remark As String, Optional ByVal Button As String = Nothing)
        Dim item As Dictionary(Of String, Object) = LookUp(ItemName)
        PostBack(New Dictionary(Of String, String) From {{FieldName("txtITEMS"), ItemName}, {FieldName("txtITEMactiveList"), ItemName},
                 {FieldName("txtITEMhideList"), item("ITEMCODE")}, {FieldName("txtstock"), item("LLN_STOCK")},
                 {FieldName("txtDamageQTY"), Qty}, {FieldName("txtRemarks"), Remark}}, If(Button, FieldName("imgAdd")))
    End Sub

    'The item of that name from the page's item lookup
    Public Function LookUp(ByVal ItemName As String) As Dictionary(Of String, Object)
        Dim json As String = Client.GetStringAsync(SiteUrl & "/Laundry/LaundryItems.ashx?term=" & Uri.EscapeDataString(ItemName)).Result
        Return New JavaScriptSerializer().Deserialize(Of List(Of Dictionary(Of String, Object)))(json).Single(Function(i) i("ITEMNAME") = ItemName)
    End Function

    'Records a returned item approved as damaged for that HO in the site's database
    Public Shared Sub AddApprovedReturn(ByVal HoCode As String, ByVal ItemCode As String, ByVal Qty As Integer)
        Dim root As New IO.DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        Do Until IO.Directory.Exists(IO.Path.Combine(root.FullName, "site"))
            root = root.Parent
        Loop
        Using con As New SqliteConnection("Data Source=" & IO.Path.Combine(root.FullName, "site", "App_Data", "Laundry.db")), cmd As New SqliteCommand(
            "INSERT INTO LL_RETURN_DAMAGE SELECT IFNULL(MAX(IRN_SERIAL), 0) + 1, 1, @item, @qty, @ho FROM LL_RETURN_DAMAGE", con)
            con.Open()
            cmd.Parameters.AddWithValue("@item", ItemCode)
            cmd.Parameters.AddWithValue("@qty", Qty)
            cmd.Parameters.AddWithValue("@ho", HoCode)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    'Posts the page's form back with the given fields changed, as Button does: an image button of a repeater
    '(its name), a button that posts back by script (cmdSave) or a submit button
    Public Sub PostBack(ByVal Fields As Dictionary(Of String, String), ByVal Button As String)
        Dim form As Dictionary(Of String, String) = Inputs()
        For Each field In Fields
            form(field.Key) = field.Value
        Next
        If Button.Contains("$") Then
            form(Button & ".x") = "5"
            form(Button & ".y") = "5"
        ElseIf Html.Contains("__doPostBack(&#39;" & Button & "&#39;") Then
            form("__EVENTTARGET") = Button
        Else
            form(Button) = Button
        End If
        Receive(Client.PostAsync(SiteUrl & PagePath, New FormUrlEncodedContent(form)).Result)
    End Sub

    Public Sub PostBack(ByVal Button As String)
        PostBack(New Dictionary(Of String, String), Button)
    End Sub

    'The page's text inputs and hidden fields with their values, by name
    Public Function Inputs() As Dictionary(Of String, String)
        Dim form As New Dictionary(Of String, String)
        For Each tag As Match In Regex.Matches(Html, "<input[^>]*>")
            Dim name As String = Attribute(tag.Value, "name")
            If name <> "" AndAlso Not Regex.IsMatch(tag.Value, "type=""(image|submit|button)""") Then
                form(name) = Attribute(tag.Value, "value")
            End If
        Next
        Return form
    End Function

    'The name of the input whose name ends with Suffix, the n-th of them
    Public Function FieldName(ByVal Suffix As String, Optional ByVal Index As Integer = 0) As String
        Return Regex.Matches(Html, "name=""([^""]*\$" & Regex.Escape(Suffix) & ")""")(Index).Groups(1).Value
    End Function

    Public Function Value(ByVal Suffix As String, Optional ByVal Index As Integer = 0) As String
        Return Inputs()(FieldName(Suffix, Index))
    End Function

    'The item names of the entry grid's lines, in order
    Public Function GridItems() As List(Of String)
        Dim items As New List(Of String)
        For Each tag As Match In Regex.Matches(Html, "<input[^>]*\$hidItemName""[^>]*>")
            items.Add(Attribute(tag.Value, "value"))
        Next
        Return items
    End Function

    Private Shared Function Attribute(ByVal Tag As String, ByVal Name As String) As String
        Dim m As Match = Regex.Match(Tag, "\s" & Name & "=""([^""]*)""")
        Return If(m.Success, WebUtility.HtmlDecode(m.Groups(1).Value), "")
    End Function

    Private Sub Receive(ByVal Response As HttpResponseMessage)
        Url = Response.RequestMessage.RequestUri
        Html = Response.Content.ReadAsStringAsync().Result
    End Sub
End Class
