Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports Cylaza.Sysatro.CAS.Core
Imports Cylaza.Sysatro.CAS.Domain
Imports System.Web

''' <summary>
''' Code-behind for a damage-entry page with two views that share one form. One is an entry grid
''' (rptItemSelection), whose last child control acts as the input row for adding or editing a line.
''' The other is a search list of saved entries (rptList). The grid keeps no data source across
''' postbacks, so every command rebuilds a DataTable from the hidden fields rendered in each item
''' and rebinds it.
''' </summary>
Public Class Laundry_LaundryItemDamage
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager
    Protected WithEvents UpdateProgess1 As Global.System.Web.UI.UpdateProgress
    Protected WithEvents lblvisitdate As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents divVisitInfo As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents txtdatefrom As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtdateto As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents Search_txtitems As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents itemcode As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents txtRemarksSearch As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents btnSerchlist As Global.System.Web.UI.WebControls.Button
    Protected WithEvents btnClose As Global.System.Web.UI.WebControls.Button
    Protected WithEvents txtsearch As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents rptList As Global.System.Web.UI.WebControls.Repeater
    Protected WithEvents divRpt As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents SearchROW As Global.System.Web.UI.HtmlControls.HtmlTableRow
    Protected WithEvents tblUniformWashingList As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    ''' <summary>
    ''' Set to "E" by the AddRow and EditRow commands; AddRow checks it together with
    ''' hidFootItemSlno to decide between updating an existing line and appending a new one.
    ''' </summary>
    Protected WithEvents hdnMode As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents rptItemSelection As Global.System.Web.UI.WebControls.Repeater
    Protected WithEvents updPanel1 As Global.System.Web.UI.UpdatePanel
    Protected WithEvents divRepeater As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents cmdSave As Global.System.Web.UI.WebControls.Button
    Protected WithEvents btnSearch As Global.System.Web.UI.WebControls.Button
    Protected WithEvents cmdClose As Global.System.Web.UI.WebControls.Button
    ''' <summary>
    ''' Holds a saved entry number taken from the grid during DeleteRow. Save passes it to
    ''' CancelDamageItmes, and clear() empties it.
    ''' </summary>
    Protected WithEvents hidslnocancel As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents divbutton As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents DivBottomSave As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents UpdatePanel1 As Global.System.Web.UI.UpdatePanel
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    Protected ReadOnly Property Profile() As Global.System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile, Global.System.Web.Profile.DefaultProfile)
        End Get
    End Property

    ''' <summary>
    ''' Shadows the base property so the application instance is returned as the site's global_asax
    ''' type; CType throws InvalidCastException if the running instance is of another type.
    ''' </summary>
    Protected Shadows ReadOnly Property ApplicationInstance() As Global.ASP.global_asax
        Get
            Return CType(MyBase.Context.ApplicationInstance, Global.ASP.global_asax)
        End Get
    End Property

    ''' <summary>
    ''' CheckSession runs on every request, postbacks included, before any other work. Setup happens
    ''' only on the first GET: a LDN_SLNO request value opens that saved entry in the grid,
    ''' otherwise approved items are loaded and the list view is hidden.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim genFun As New GenFunction
        genFun.CheckSession()

        If Not Page.IsPostBack Then
            Try
                lblvisitdate.InnerText = genFun.GetDateString(Date.Now.ToString, "dd/MM/yyyy")

                ' Request(key) looks through QueryString, Form, Cookies and ServerVariables in
                ' turn, so the value can come from any of them.
                If Not IsNothing(Request("LDN_SLNO")) Then
                    ListGridViewforSearch(Request("LDN_SLNO"))
                Else
                    GetApprovedItems()
                    tblUniformWashingList.Visible = False
                End If


            Catch ex As Exception
                Dim eventLog As New GenFunction
                eventLog.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , " & "Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            End Try
            txtsearch.Visible = False
            divVisitInfo.Visible = True
            genFun.RunScript(Me, "SetDatatable();", False)
        End If
    End Sub
    ''' <summary>
    ''' Switches the page to the list view with every saved entry, then asks the client to rebuild
    ''' its table widget over the new markup.
    ''' </summary>
    Protected Sub btnSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSearch.Click
        Dim genFun As New GenFunction

        LoadDamageEntries()
        genFun.RunScript(Me, "SetDatatable();", False)


    End Sub
    ''' <summary>
    ''' Fills the entry grid with approved items for the HoCode in session. When there are none, it
    ''' binds an empty table with the grid's column names so the repeater still renders its header
    ''' and the last input row.
    ''' </summary>
    Sub GetApprovedItems()
        Dim LaundryBLL As New LaundryBLL

        Dim DTD As Data.DataTable = LaundryBLL.GetApprovedItemsForDamageEntry(Session("HoCode"))

        If Not IsNothing(DTD) AndAlso DTD.Rows.Count > 0 Then

            rptItemSelection.DataSource = DTD
            rptItemSelection.DataBind()
        Else
            Try
                Dim dtb As New Data.DataTable
                dtb.Columns.Add("SLno")
                dtb.Columns.Add("ITEMCODE")
                dtb.Columns.Add("LDN_DQTY")
                dtb.Columns.Add("LDC_REMARK")
                dtb.Columns.Add("IRN_SERIAL")
                dtb.Columns.Add("IRN_LIST_SERIAL")
                ' DefaultValue applies only to rows added later; the table is bound with no rows.
                dtb.Columns.Add("Typ").DefaultValue = "C"
                rptItemSelection.DataSource = dtb
                rptItemSelection.DataBind()
            Catch ex As Exception
                Dim eventLog As New GenFunction
                eventLog.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , " & "Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Opens a saved entry in the entry grid. btnClose_Click runs first to reset the filters and
    ''' rebind approved items. If the number is positive, the saved rows then replace that binding.
    ''' </summary>
    Sub ListGridViewforSearch(ByVal LDN_SLNO As String)

        Dim LaundryBLL As New LaundryBLL
        Dim Slno As Integer = 0
        tblUniformWashingList.Visible = False  'Laundry Damage list table
        divRepeater.Visible = True

        txtsearch.Visible = False
        divVisitInfo.Visible = True

        divbutton.Visible = True

        btnClose_Click(Me, System.EventArgs.Empty)
        ' Val returns 0 for empty or non-numeric text (Val("abc") = 0), so such input leaves the
        ' approved-items binding from btnClose_Click in place.
        If Val(LDN_SLNO) > 0 Then
            Dim dtb As Data.DataTable = LaundryBLL.GetDamagedItems(Val(LDN_SLNO), Nothing, Nothing, "", "")
            If dtb.Rows.Count > 0 Then

                ' Adds the grid-only columns the item template binds to, so the saved rows can be
                ' shown with the same template as new lines.
                dtb.Columns.Add("Slno")
                dtb.Columns.Add("EditMode")
                dtb.Columns.Add("RemoveMode")
                dtb.Columns.Add("SaveMode")
                dtb.Columns.Add("IRN_SERIAL")
                dtb.Columns.Add("IRN_LIST_SERIAL")
                dtb.Columns.Add("Typ")


                Dim drs As DataRow()
                drs = dtb.Select()

                ' Numbers the rows 1..n in their returned order; three rows get Slno 1, 2 and 3.
                ' Each row is also marked Typ "C".
                Slno = 0
                Dim drw As DataRow
                For Each drw In drs
                    Slno = Slno + 1
                    drw("Slno") = Slno
                    drw("Typ") = "C"
                Next

                rptItemSelection.DataSource = dtb
                rptItemSelection.DataBind()
                With rptItemSelection
                    Dim counts As Integer
                    ' Sets hidEdit to 1 on every bound line. AddRow and DeleteRow copy that value
                    ' into EditMode when they rebuild the grid.
                    For counts = 0 To rptItemSelection.Items.Count - 1

                        CType(.Items(counts).FindControl("hidEdit"), HtmlInputHidden).Value = 1

                    Next
                End With
            End If
        End If


    End Sub
    ''' <summary>
    ''' Shows the search list with all saved entries and hides the entry grid and its buttons.
    ''' Returns True on success, or False after logging an exception.
    ''' </summary>
    Private Function LoadDamageEntries() As Boolean
        Dim LaundryBLL As New LaundryBLL
        Try

            Dim dtbl As New DataTable
            Dim i As Integer
            Dim DamageRemarks As String

            txtsearch.Visible = True
            divVisitInfo.Visible = False

            tblUniformWashingList.Visible = True
            divRepeater.Visible = False
            divbutton.Visible = False
            btnSerchlist.Focus()

            ' Record number 0, no dates and empty filters are passed here, the same call shape
            ' btnSerchlist_Click uses with its filters left blank.
            dtbl = LaundryBLL.GetDamagedItems(0, Nothing, Nothing, "", "")


            If dtbl.Rows.Count > 0 Then
                rptList.DataSource = dtbl
                rptList.DataBind()
                ' Lines whose remark text box reads exactly "AMD" get their edit image button
                ' disabled; the comparison is case-sensitive.
                For i = 0 To rptList.Items.Count - 1

                    DamageRemarks = CType(rptList.Items(i).FindControl("LDC_REMARK"), TextBox).Text
                    If DamageRemarks = "AMD" Then
                        CType(rptList.Items(i).FindControl("ImgEdit"), ImageButton).Enabled = False

                    End If
                Next
                divRpt.Visible = True

            Else

                ' An empty result is still bound so rows from a previous search are cleared, and
                ' the list container is hidden.
                rptList.DataSource = dtbl
                rptList.DataBind()
                divRpt.Visible = False
            End If

            Return True
        Catch ex As Exception

            Dim eventLog As New GenFunction
            eventLog.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , " & "Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Binds an empty table with the grid's columns, leaving only the header and input row. A
    ''' Function that reaches End Function without Return yields False, which is what happens after
    ''' a caught exception.
    ''' </summary>
    Private Function FillRepeater() As Boolean
        Try
            Dim dtb As New Data.DataTable
            dtb.Columns.Add("SLno")
            dtb.Columns.Add("ITEMCODE")
            dtb.Columns.Add("LDN_DQTY")
            dtb.Columns.Add("LDC_REMARK")
            dtb.Columns.Add("IRN_SERIAL")
            dtb.Columns.Add("IRN_LIST_SERIAL")
            dtb.Columns.Add("Typ")
            rptItemSelection.DataSource = dtb

            rptItemSelection.DataBind()
            Return True
        Catch ex As Exception
            Dim eventLog As New GenFunction
            eventLog.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , " & "Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Function
    ''' <summary>
    ''' Registers a script block for the current request. With addScriptTag set, the script is
    ''' wrapped in a jQuery document-ready handler. The key joins a timestamp to the second with the
    ''' next Rnd value, so several calls in one request get different keys and each block is
    ''' registered rather than skipped as a duplicate.
    ''' </summary>
    Private Sub RunScript(ByVal Script As String, Optional ByVal addScriptTag As Boolean = False)
        If addScriptTag Then
            Script = "$(document).ready(function() {   " + Script + "});"
        End If
        ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), DateTime.Now.ToString("yyyyMMddHHmmss") & CStr(Rnd(1500)), Script, True)
    End Sub
    ''' <summary>
    ''' Handles the grid's commands. AddRow and DeleteRow rebuild the grid from the hidden fields of
    ''' each rendered line, because the bound DataTable is not kept between postbacks.
    ''' </summary>
    Protected Sub rptItemSelection_ItemCommand(source As Object, e As RepeaterCommandEventArgs) Handles rptItemSelection.ItemCommand
        Try


            Dim dr As DataRow
            Dim dt As New DataTable

            Dim Slno As Integer = 0

            dt.Columns.Add("SLno")
            dt.Columns.Add("ITEMCODE")
            dt.Columns.Add("ITEMNAME")
            dt.Columns.Add("LLN_STOCK")
            dt.Columns.Add("LDN_DQTY")
            dt.Columns.Add("LDC_REMARK")
            dt.Columns.Add("EditMode")
            dt.Columns.Add("RemoveMode")
            dt.Columns.Add("SaveMode")
            dt.Columns.Add("LDN_SLNO")
            dt.Columns.Add("IRN_SERIAL")
            dt.Columns.Add("IRN_LIST_SERIAL")
            dt.Columns.Add("Typ")

            ' Reset for every command; only a completed AddRow sets it to "Y", and Save reads it
            ' after triggering AddRow itself.
            ViewState("Added") = ""

            Select Case e.CommandName

                ' Checks run in order, and the first failure shows a warning, focuses the field
                ' and stops: blank item name, blank or zero quantity, then no item code in the
                ' hidden field.
                Case "AddRow"
                    hdnMode.Value = "E"

                    ' The repeater's last child is the footer item, and the code treats it as the
                    ' input row; FindControl resolves the named inputs within it.
                    Dim myRepeaterItem As Control = rptItemSelection.Controls(rptItemSelection.Controls.Count - 1).Controls(0)
                    If CType(myRepeaterItem.FindControl("txtITEMS"), TextBox).Text = "" Then
                        RunScript("ShowError('Warning','Item Name cannot be blank');")
                        CType(myRepeaterItem.FindControl("txtITEMS"), TextBox).Focus()
                        Exit Sub
                    End If

                    ' The text is compared with 0 as a number, so "0" and "0.0" are both rejected.
                    ' Non-numeric text makes the conversion throw, and the outer Catch shows that
                    ' message.
                    If CType(myRepeaterItem.FindControl("txtDamageQTY"), TextBox).Text = "" OrElse CType(myRepeaterItem.FindControl("txtDamageQTY"), TextBox).Text = 0 Then
                        RunScript("ShowError('Warning','Quantity cannot be blank or 0 ');")
                        CType(myRepeaterItem.FindControl("txtDamageQTY"), TextBox).Focus()
                        Exit Sub
                    End If


                    If CType(myRepeaterItem.FindControl("txtITEMhideList"), HtmlInputHidden).Value = "" Then
                        RunScript("ShowError('Warning','Please enter a valid item');")
                        CType(myRepeaterItem.FindControl("txtITEMS"), TextBox).Focus()
                        Exit Sub
                    End If
                    myRepeaterItem = Nothing
                    'Loop through each line's rows
                    With rptItemSelection
                        ' Copies each rendered line into dt and renumbers SLno from 1. Only lines
                        ' typed "D" keep their return numbers and type; every other line gets 0, 0
                        ' and an empty Typ, including lines first bound as "C".
                        dt.Clear()
                        Dim i As Integer
                        For i = 0 To rptItemSelection.Items.Count - 1

                            dr = dt.NewRow
                            Slno = Slno + 1
                            dr("SLno") = Slno
                            dr("ITEMCODE") = CType(.Items(i).FindControl("hidItemCode"), HtmlInputHidden).Value
                            dr("ITEMNAME") = CType(.Items(i).FindControl("hidItemName"), HtmlInputHidden).Value
                            dr("LLN_STOCK") = CType(.Items(i).FindControl("hidstock"), HtmlInputHidden).Value
                            dr("LDN_DQTY") = CType(.Items(i).FindControl("hidDamageQty"), HtmlInputHidden).Value
                            dr("LDC_REMARK") = CType(.Items(i).FindControl("hidRemarks"), HtmlInputHidden).Value
                            dr("EditMode") = CType(.Items(i).FindControl("hidEdit"), HtmlInputHidden).Value
                            dr("RemoveMode") = CType(.Items(i).FindControl("hidRemove"), HtmlInputHidden).Value
                            dr("SaveMode") = CType(.Items(i).FindControl("hidSaved"), HtmlInputHidden).Value
                            dr("LDN_SLNO") = CType(.Items(i).FindControl("hdnoldslno"), HtmlInputHidden).Value
                            If CType(.Items(i).FindControl("hdnType"), HtmlInputHidden).Value = "D" Then
                                dr("IRN_SERIAL") = CType(.Items(i).FindControl("hdnReturnNo"), HtmlInputHidden).Value
                                dr("IRN_LIST_SERIAL") = CType(.Items(i).FindControl("hdnReturnItemSlNo"), HtmlInputHidden).Value
                                dr("Typ") = CType(.Items(i).FindControl("hdnType"), HtmlInputHidden).Value

                            Else
                                dr("IRN_SERIAL") = 0
                                dr("IRN_LIST_SERIAL") = 0
                                dr("Typ") = ""
                            End If
                            dt.Rows.Add(dr)

                        Next
                    End With

                    Dim myFooterItem As Control = rptItemSelection.Controls(rptItemSelection.Controls.Count - 1).Controls(0)

                    ' hdnMode was set to "E" at the start of this case, so the branch depends on
                    ' whether the input row's hidFootItemSlno matches an existing SLno. A match
                    ' means EditRow filled the input row, and the existing line is updated in
                    ' place.
                    If Not dt.Select("SLno='" & CType(myFooterItem.FindControl("hidFootItemSlno"), HtmlInputHidden).Value & "'").Count = 0 And hdnMode.Value = "E" Then
                        hdnMode.Value = ""
                        dr = dt.Select("SLno='" & CType(myFooterItem.FindControl("hidFootItemSlno"), HtmlInputHidden).Value & "'").FirstOrDefault
                        dr("EditMode") = 1
                    ElseIf dt.Select("ITEMCODE='" & CType(myFooterItem.FindControl("txtITEMhideList"), HtmlInputHidden).Value & "'").Count = 0 Then
                        dr = dt.NewRow
                        Slno = Slno + 1
                        dr("SlNo") = Slno
                        dr("EditMode") = 0
                        dr("RemoveMode") = 0
                        dr("SaveMode") = 0
                        dr("IRN_SERIAL") = 0
                        dr("IRN_LIST_SERIAL") = 0
                        dr("Typ") = ""
                    Else
                        RunScript("ShowError('Warning','Item already added');")
                        CType(myFooterItem.FindControl("txtITEMS"), TextBox).Focus()
                        Exit Sub
                    End If

                    ' Compares the numeric values of quantity and stock. Stock 5 with quantity 6
                    ' is rejected, while quantity 5 passes because only a larger quantity stops
                    ' the add.
                    If Val(CType(myFooterItem.FindControl("txtDamageQTY"), TextBox).Text) > Val(CType(myFooterItem.FindControl("txtstock"), HtmlInputHidden).Value) Then
                        RunScript("ShowError('Warning','Damage quantiy should be less than the live stock');")
                        CType(myFooterItem.FindControl("txtDamageQTY"), TextBox).Focus()
                        Exit Sub
                    End If
                    dr("ITEMCODE") = CType(myFooterItem.FindControl("txtITEMhideList"), HtmlInputHidden).Value
                    dr("ITEMNAME") = CType(myFooterItem.FindControl("txtITEMS"), TextBox).Text
                    dr("LLN_STOCK") = CType(myFooterItem.FindControl("txtstock"), HtmlInputHidden).Value
                    dr("LDN_DQTY") = CType(myFooterItem.FindControl("txtDamageQTY"), TextBox).Text
                    dr("LDC_REMARK") = CType(myFooterItem.FindControl("txtRemarks"), TextBox).Text
                    dr("LDN_SLNO") = CType(myFooterItem.FindControl("txtoldslno"), HtmlInputHidden).Value

                    ' Return references are copied only when the input row's type is "D", the same
                    ' rule applied to the existing lines above.
                    If CType(myFooterItem.FindControl("hdnTypeAdd"), HtmlInputHidden).Value = "D" Then
                        dr("IRN_SERIAL") = CType(myFooterItem.FindControl("hdnReturnNoAdd"), HtmlInputHidden).Value
                        dr("IRN_LIST_SERIAL") = CType(myFooterItem.FindControl("hdnReturnItemSlNoAdd"), HtmlInputHidden).Value
                        dr("Typ") = CType(myFooterItem.FindControl("hdnTypeAdd"), HtmlInputHidden).Value
                    Else
                        dr("IRN_SERIAL") = 0
                        dr("IRN_LIST_SERIAL") = 0
                        dr("Typ") = ""
                    End If

                    ' A new row is appended only when its code is absent. An edited row is already
                    ' in dt, so with an unchanged code it is not added again.
                    If dt.Select("ITEMCODE='" & CType(myFooterItem.FindControl("txtITEMhideList"), HtmlInputHidden).Value & "'").Count = 0 Then
                        dt.Rows.Add(dr)
                    End If


                    dt.AcceptChanges()

                    rptItemSelection.DataSource = dt
                    rptItemSelection.DataBind()
                    ' Save reads this flag to tell whether its own AddRow call succeeded.
                    ViewState("Added") = "Y"
                    rptItemSelection.Controls(rptItemSelection.Controls.Count - 1).Controls(0).FindControl("txtITEMS").Focus()
                    ' After rebinding, the input row's client id is rptItemSelection_txtITEMS, and
                    ' the click is triggered there.
                    RunScript("$('#rptItemSelection_txtITEMS').click();")

                    myFooterItem = Nothing
                Case "DeleteRow"
                    'Loop through each line's rows
                    With rptItemSelection
                        dt.Clear()
                        Dim i As Integer
                        For i = 0 To rptItemSelection.Items.Count - 1

                            ' Runs for every line, the deleted one included, so hidslnocancel ends
                            ' with the last non-empty saved-entry number in item order. Save later
                            ' cancels that entry.
                            If CType(.Items(i).FindControl("hdnoldslno"), HtmlInputHidden).Value <> "" Then
                                hidslnocancel.Value = CType(.Items(i).FindControl("hdnoldslno"), HtmlInputHidden).Value
                            End If
                            If e.CommandArgument <> CType(.Items(i).FindControl("hidSLno"), HtmlInputHidden).Value Then
                                dr = dt.NewRow
                                Slno = Slno + 1
                                dr("SLno") = Slno
                                dr("ITEMCODE") = CType(.Items(i).FindControl("hidItemCode"), HtmlInputHidden).Value
                                dr("ITEMNAME") = CType(.Items(i).FindControl("hidItemName"), HtmlInputHidden).Value
                                dr("LLN_STOCK") = CType(.Items(i).FindControl("hidstock"), HtmlInputHidden).Value
                                dr("LDN_DQTY") = CType(.Items(i).FindControl("hidDamageQty"), HtmlInputHidden).Value
                                dr("LDC_REMARK") = CType(.Items(i).FindControl("hidRemarks"), HtmlInputHidden).Value
                                dr("EditMode") = CType(.Items(i).FindControl("hidEdit"), HtmlInputHidden).Value
                                dr("SaveMode") = CType(.Items(i).FindControl("hidSaved"), HtmlInputHidden).Value
                                dr("LDN_SLNO") = CType(.Items(i).FindControl("hdnoldslno"), HtmlInputHidden).Value
                                Dim hidvalue As String
                                hidvalue = CType(.Items(i).FindControl("hidSaved"), HtmlInputHidden).Value
                                If hidvalue = Nothing Then
                                    hidvalue = 0
                                End If
                                If e.CommandArgument = CType(.Items(i).FindControl("hidSLno"), HtmlInputHidden).Value And hidvalue = 1 Then
                                    dr("RemoveMode") = 1

                                Else
                                    dr("RemoveMode") = CType(.Items(i).FindControl("hidRemove"), HtmlInputHidden).Value

                                End If
                                If CType(.Items(i).FindControl("hdnType"), HtmlInputHidden).Value = "D" Then
                                    dr("IRN_SERIAL") = CType(.Items(i).FindControl("hdnReturnNo"), HtmlInputHidden).Value
                                    dr("IRN_LIST_SERIAL") = CType(.Items(i).FindControl("hdnReturnItemSlNo"), HtmlInputHidden).Value
                                    dr("Typ") = CType(.Items(i).FindControl("hdnType"), HtmlInputHidden).Value

                                Else
                                    dr("IRN_SERIAL") = 0
                                    dr("IRN_LIST_SERIAL") = 0
                                    dr("Typ") = ""

                                End If

                                dt.Rows.Add(dr)
                            End If

                        Next


                    End With

                    dt.AcceptChanges()
                    rptItemSelection.DataSource = dt
                    rptItemSelection.DataBind()
                ' Copies the chosen line's hidden values into the input row, including
                ' hidFootItemSlno. The next AddRow can then find that SLno and update the line
                ' instead of appending one.
                Case "EditRow"
                    hdnMode.Value = "E"

                    'Populate the form
                    With rptItemSelection

                        dt.Clear()
                        Dim i As Integer
                        For i = 0 To rptItemSelection.Items.Count - 1
                            If e.CommandArgument = CType(.Items(i).FindControl("hidSLno"), HtmlInputHidden).Value Then
                                Dim myRepeaterItem As Control = rptItemSelection.Controls(rptItemSelection.Controls.Count - 1).Controls(0)

                                ' dt has no rows in this branch, so the copy runs for whichever
                                ' line matches the command argument.
                                If dt.Select("ITEMCODE='" & CType(myRepeaterItem.FindControl("txtITEMhideList"), HtmlInputHidden).Value & "'").Count = 0 Then
                                    CType(myRepeaterItem.FindControl("txtITEMactiveList"), HtmlInputHidden).Value = CType(rptItemSelection.Items(i).FindControl("hidItemName"), HtmlInputHidden).Value
                                    CType(myRepeaterItem.FindControl("txtITEMS"), TextBox).Text = CType(rptItemSelection.Items(i).FindControl("hidItemName"), HtmlInputHidden).Value
                                    CType(myRepeaterItem.FindControl("txtITEMhideList"), HtmlInputHidden).Value = CType(rptItemSelection.Items(i).FindControl("hidItemCode"), HtmlInputHidden).Value

                                    CType(myRepeaterItem.FindControl("txtstock"), HtmlInputHidden).Value = CType(rptItemSelection.Items(i).FindControl("hidstock"), HtmlInputHidden).Value
                                    CType(myRepeaterItem.FindControl("txtDamageQTY"), TextBox).Text = CType(rptItemSelection.Items(i).FindControl("hidDamageQty"), HtmlInputHidden).Value
                                    CType(myRepeaterItem.FindControl("txtRemarks"), TextBox).Text = CType(rptItemSelection.Items(i).FindControl("hidRemarks"), HtmlInputHidden).Value
                                    CType(myRepeaterItem.FindControl("hidFootItemSlno"), HtmlInputHidden).Value = CType(rptItemSelection.Items(i).FindControl("hidSLno"), HtmlInputHidden).Value
                                    CType(myRepeaterItem.FindControl("txtoldslno"), HtmlInputHidden).Value = CType(rptItemSelection.Items(i).FindControl("hdnoldslno"), HtmlInputHidden).Value

                                    If CType(rptItemSelection.Items(i).FindControl("hdnType"), HtmlInputHidden).Value = "D" Then
                                        CType(myRepeaterItem.FindControl("hdnReturnNoAdd"), HtmlInputHidden).Value = CType(rptItemSelection.Items(i).FindControl("hdnReturnNo"), HtmlInputHidden).Value
                                        CType(myRepeaterItem.FindControl("hdnReturnItemSlNoAdd"), HtmlInputHidden).Value = CType(rptItemSelection.Items(i).FindControl("hdnReturnItemSlNo"), HtmlInputHidden).Value
                                        CType(myRepeaterItem.FindControl("hdnTypeAdd"), HtmlInputHidden).Value = CType(rptItemSelection.Items(i).FindControl("hdnType"), HtmlInputHidden).Value

                                    Else
                                        ' Lines not typed "D" clear the input row's return fields
                                        ' to 0 and an empty type, so values left from an earlier
                                        ' edit don't carry over.
                                        CType(myRepeaterItem.FindControl("hdnReturnNoAdd"), HtmlInputHidden).Value = 0
                                        CType(myRepeaterItem.FindControl("hdnReturnItemSlNoAdd"), HtmlInputHidden).Value = 0
                                        CType(myRepeaterItem.FindControl("hdnTypeAdd"), HtmlInputHidden).Value = ""

                                    End If

                                End If
                                myRepeaterItem = Nothing

                            End If
                        Next
                    End With

                    ' Wrapped in document-ready so the focus and click happen after the rebuilt
                    ' markup is on the page.
                    RunScript("$('#rptItemSelection_txtITEMS').focus();$('#rptItemSelection_txtITEMS').click();", True)

                ' Clears the input row on the client only; no server-side data changes.
                Case "clearBaseRow"
                    RunScript("$('#rptItemSelection_txtITEMS').val('');$('#rptItemSelection_txtDamageQTY').val('');$('#rptItemSelection_txtRemarks').val('');$('#rptItemSelection_txtITEMS').focus();", True)
            End Select

        Catch ex As Exception
            ' JavaScriptStringEncode escapes quotes and line breaks in the message so it can sit
            ' inside the single-quoted script argument.
            RunScript("ShowError('Warning','" & HttpUtility.JavaScriptStringEncode(ex.Message) & "');")
            Dim eventLog As New GenFunction
            eventLog.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , " & "Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")

        Finally
        End Try

    End Sub
    ''' <summary>
    ''' Resets the grid to an empty input row; FillRepeater already logs its own exceptions.
    ''' </summary>
    Public Sub initializeDatas()

        Try
            FillRepeater()


        Catch ex As Exception
            Dim eventLog As New GenFunction
            eventLog.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , " & "Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Returns the entry form to a blank state after a successful save. It forgets the entry queued
    ''' for cancelling, unbinds the grid, binds an empty one and re-enables the save button on the
    ''' client.
    ''' </summary>
    Public Sub clear()
        Try
            hidslnocancel.Value = ""
            rptItemSelection.DataSource = Nothing
            rptItemSelection.DataBind()
            initializeDatas()
            RunScript("forFocusingCursor();")
            RunScript("$('#cmdSave').removeAttr('disabled');")

        Catch ex As Exception
            Dim eventLog As New GenFunction
            eventLog.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , " & "Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Saves the grid as one batch. Text left in the input row is first submitted through the same
    ''' AddRow path the add button uses, so its validations apply. Each line's hidden values are
    ''' then sent with the session's HoCode and UserCode.
    ''' </summary>
    Private Function Save() As Boolean


        Try

            Dim pdt As New LLDamageEntryDto
            Dim PBll As New LaundryBLL
            Dim genFun As New GenFunction
            Dim pdto As List(Of LLDamageEntrylist) = New List(Of LLDamageEntrylist)
            Dim Rtn As Boolean = False
            Dim PDTList As LLDamageEntrylist

            ' Builds the event arguments from imgAdd's own CommandName and CommandArgument, so the
            ' handler behaves as if that button were clicked. A failed validation leaves Added
            ' empty, and Save stops with its warning already shown.
            If CType(rptItemSelection.Controls(rptItemSelection.Controls.Count - 1).Controls(0).FindControl("txtITEMS"), TextBox).Text <> "" Then
                Dim myIButton As ImageButton = CType(rptItemSelection.Controls(rptItemSelection.Controls.Count - 1).Controls(0).FindControl("imgAdd"), ImageButton)
                Dim myButtonEventArgs As New CommandEventArgs(myIButton.CommandName, myIButton.CommandArgument)
                Dim myRepeaterEventArgs As New RepeaterCommandEventArgs(rptItemSelection.Controls(rptItemSelection.Controls.Count - 1), myIButton, myButtonEventArgs)
                rptItemSelection_ItemCommand(myIButton, myRepeaterEventArgs)
                If ViewState("Added") <> "Y" Then Return False
            End If

            With rptItemSelection
                Dim HCounts As Integer
                For HCounts = 0 To rptItemSelection.Items.Count - 1
                    PDTList = New LLDamageEntrylist
                    PDTList.MHCode = Session("HoCode")
                    PDTList.UserCode = Session("UserCode")
                    PDTList.Itemcode = CType(.Items(HCounts).FindControl("hidItemCode"), HtmlInputHidden).Value
                    PDTList.Qty = CType(.Items(HCounts).FindControl("hidDamageQty"), HtmlInputHidden).Value
                    ' Apostrophes are removed from the remark text before it is sent.
                    PDTList.Remark = CType(.Items(HCounts).FindControl("hidRemarks"), HtmlInputHidden).Value.Replace("'", "")

                    PDTList.LDCCancel = "N"
                    ' Lines without a saved-entry number send 0 as oldslno.
                    If CType(.Items(HCounts).FindControl("hdnoldslno"), HtmlInputHidden).Value <> "" Then
                        PDTList.oldslno = CType(.Items(HCounts).FindControl("hdnoldslno"), HtmlInputHidden).Value
                    Else
                        PDTList.oldslno = 0
                    End If
                    PDTList.SlNo = CType(.Items(HCounts).FindControl("hdnReturnNo"), HtmlInputHidden).Value
                    PDTList.ItemSlNo = CType(.Items(HCounts).FindControl("hdnReturnItemSlNo"), HtmlInputHidden).Value
                    PDTList.Type = CType(.Items(HCounts).FindControl("hdnType"), HtmlInputHidden).Value
                    pdto.Add(PDTList)

                Next
            End With

            pdt.ItemList = pdto

            ' The insert runs only when the grid has lines. With no lines, the warning is shown,
            ' but a queued cancellation below can still run.
            If rptItemSelection.Items.Count > 0 Then
                Rtn = PBll.InsertDamageItmes(pdt, 0)
            Else
                Rtn = False
                RunScript("ShowError('Warning','No Data to Save.');")
            End If

            ' The queued entry is cancelled only after a successful insert, or when the grid is
            ' empty. For example, loading entry 12 and deleting every line leaves hidslnocancel at
            ' 12 and no items, so entry 12 is cancelled and its result decides the message.
            If Val(hidslnocancel.Value) > 0 AndAlso (Rtn OrElse rptItemSelection.Items.Count = 0) Then
                Rtn = PBll.CancelDamageItmes(Val(hidslnocancel.Value))
            End If

            ' On success, clear() empties the grid before the info message is registered; on
            ' failure the grid keeps its lines for another try.
            If Rtn = True Then
                clear()
                genFun.RunScript(Me, "ShowError('Info','Damaged Item Saved Successfully ');", True)
                RunScript("$('#cmdSave').removeAttr('disabled');")
            Else
                RunScript("ShowError('Warning','Please Enter Damaged Item Details ');")
                RunScript("$('#cmdSave').removeAttr('disabled');")
            End If


        Catch ex As Exception

            RunScript("ShowError('Warning','" & HttpUtility.JavaScriptStringEncode(ex.Message) & "');")
            Dim eventLog As New GenFunction
            eventLog.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , " & "Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")

        End Try


    End Function
    Protected Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        Save()
    End Sub

    ''' <summary>
    ''' The "LDN_SLNO" command opens the entry whose number is the command argument in the entry
    ''' grid.
    ''' </summary>
    Protected Sub rptList_ItemCommand(source As Object, e As RepeaterCommandEventArgs) Handles rptList.ItemCommand
        Try

            Select Case e.CommandName
                Case "LDN_SLNO"
                    ListGridViewforSearch(e.CommandArgument)
            End Select
        Catch ex As Exception

            Dim genFun As New GenFunction
            genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , " & "Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Searches saved entries using optional dates in dd/MM/yyyy, an item code from the hidden
    ''' itemcode field and a remark. A date that fails to parse throws, which the Catch turns into
    ''' an error popup and a log entry.
    ''' </summary>
    Protected Sub btnSerchlist_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSerchlist.Click
        Dim genFun As New GenFunction
        Try
            Dim StrRemarks As String = ""
            Dim LaunderBll As New LaundryBLL
            Dim dtb As New DataTable
            ' A date left blank keeps the Date default of 1/1/0001 and is passed on as that value.
            Dim FromDate As Date
            Dim ToDate As Date
            Dim ItemCodes As String = ""

            If txtdatefrom.Value <> "" Then
                If Not genFun.ConvertToDate(txtdatefrom.Value, FromDate, "dd/MM/yyyy") Then
                    Throw (New Exception("Invalid Reference Date"))
                End If
            End If

            If txtdateto.Value <> "" Then
                If Not genFun.ConvertToDate(txtdateto.Value, ToDate, "dd/MM/yyyy") Then
                    Throw (New Exception("Invalid Entry Date"))
                End If
            End If

            If txtRemarksSearch.Value <> "" Then
                StrRemarks = txtRemarksSearch.Value
            End If
            If itemcode.Value <> "" Then
                ItemCodes = itemcode.Value
            End If
            dtb = LaunderBll.GetDamagedItems(0, FromDate, ToDate, ItemCodes, StrRemarks)

            ' Lines with remark "AMD" have editing disabled here too, as in LoadDamageEntries.
            If dtb.Rows.Count > 0 Then
                rptList.DataSource = dtb
                rptList.DataBind()
                Dim i As Integer
                Dim DamageRemarks As String
                For i = 0 To rptList.Items.Count - 1

                    DamageRemarks = CType(rptList.Items(i).FindControl("LDC_REMARK"), TextBox).Text
                    If DamageRemarks = "AMD" Then
                        CType(rptList.Items(i).FindControl("ImgEdit"), ImageButton).Enabled = False

                    End If
                Next
            Else
                ' An empty result is still bound so the previous rows are cleared before the
                ' client table is rebuilt.
                rptList.DataSource = dtb
                rptList.DataBind()

                genFun.RunScript(Me, "SetDatatable();", False)
            End If

        Catch ex As Exception

            genFun.RunScript(Me, "ShowError('Error','" & HttpUtility.JavaScriptStringEncode(ex.Message) & "');", False)
            genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , " & "Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Leaves the search view. It clears the four filter inputs, rebinds approved items and shows
    ''' the entry grid and buttons. ListGridViewforSearch calls it directly with EventArgs.Empty as
    ''' a reset step.
    ''' </summary>
    Protected Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        Try

            divbutton.Visible = True
            txtdatefrom.Value = ""
            txtdateto.Value = ""
            Search_txtitems.Value = ""
            txtRemarksSearch.Value = ""

            GetApprovedItems()

            tblUniformWashingList.Visible = False
            txtsearch.Visible = False
            divVisitInfo.Visible = True
            divRepeater.Visible = True


        Catch ex As Exception

            Dim eventLog As New GenFunction
            eventLog.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , " & "Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")

        End Try
    End Sub
End Class
