Option Explicit On

Imports System.Globalization
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    <System.Runtime.CompilerServices.CompilerGlobalScope()> _
    Public Class laundry_laundryitemdamage_aspx
        Inherits Global.Laundry_LaundryItemDamage

        Private Shared __initialized As Boolean

        Private Shared __stringResource As Object

        Private Shared __fileDependencies As Object

        <DebuggerNonUserCode()> _
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/Laundry/LaundryItemDamage.aspx"
            If laundry_laundryitemdamage_aspx.__initialized = False Then
                laundry_laundryitemdamage_aspx.__stringResource = Me.ReadStringResource()
                Dim dependencies(1) As String
                dependencies(0) = "~/Laundry/LaundryItemDamage.aspx"
                dependencies(1) = "~/Laundry/LaundryItemDamage.aspx.vb"
                laundry_laundryitemdamage_aspx.__fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                laundry_laundryitemdamage_aspx.__initialized = True
            End If
            Me.Server.ScriptTimeout = 30000000
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control3() As HtmlTitle
            Dim ctrl As New HtmlTitle()
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl("Laundry Item Damage"))
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control4() As HtmlMeta
            Dim ctrl As New HtmlMeta()
            CType(ctrl, IAttributeAccessor).SetAttribute("http-equiv", "Content-Type")
            ctrl.Content = "text/html; charset=utf-8"
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control5() As HtmlLink
            Dim ctrl As New HtmlLink()
            ctrl.Href = "../css/EMRStyle.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control6() As HtmlLink
            Dim ctrl As New HtmlLink()
            ctrl.Href = "../css/EMRPatientRecord.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control7() As HtmlLink
            Dim ctrl As New HtmlLink()
            ctrl.Href = "../css/NSStyle.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control8() As HtmlLink
            Dim ctrl As New HtmlLink()
            ctrl.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control9() As HtmlLink
            Dim ctrl As New HtmlLink()
            ctrl.Href = "../CSS/jquery-DT-pagination.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control10() As HtmlLink
            Dim ctrl As New HtmlLink()
            ctrl.Href = "../CSS/jquery.datetimepicker.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control2() As HtmlHead
            Dim ctrl As New HtmlHead("head")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(Me.__BuildControl__control3())
            parser.AddParsedSubObject(Me.__BuildControl__control4())
            parser.AddParsedSubObject(Me.__BuildControl__control5())
            parser.AddParsedSubObject(Me.__BuildControl__control6())
            parser.AddParsedSubObject(Me.__BuildControl__control7())
            parser.AddParsedSubObject(Me.__BuildControl__control8())
            parser.AddParsedSubObject(Me.__BuildControl__control9())
            parser.AddParsedSubObject(Me.__BuildControl__control10())
            ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__Render__control2))
            Return ctrl
        End Function

        Private Sub __Render__control2(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
            parameterContainer.Controls(0).RenderControl(__w)
            parameterContainer.Controls(1).RenderControl(__w)
            parameterContainer.Controls(2).RenderControl(__w)
            parameterContainer.Controls(3).RenderControl(__w)
            parameterContainer.Controls(4).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 0, 349, True)
            parameterContainer.Controls(5).RenderControl(__w)
            __w.Write(vbCrLf & vbCrLf & "    <script type=""text/javascript"" src=""../jqueryui/js/jquery.dataTables.js""></script>" & vbCrLf & "    <script src=""../jqueryui/js/jquery-DT-pagination.js"" type=""text/javascript""></script>" & vbCrLf & "    ")
            parameterContainer.Controls(6).RenderControl(__w)
            parameterContainer.Controls(7).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 349, 3191, True)
            __w.Write(System.DateTime.Now.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture))
            Me.WriteUTF8ResourceString(__w, 3540, 10478, True)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControlScriptManager1() As ScriptManager
            Dim ctrl As New ScriptManager()
            Me.ScriptManager1 = ctrl
            ctrl.ID = "ScriptManager1"
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control11(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div class=""divLoadStatus"" style=""margin-top:-40px;"">" & vbCrLf & "                    Processing.. Please Wait...</div>" & vbCrLf & "            "))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControlUpdateProgess1() As UpdateProgress
            Dim ctrl As New UpdateProgress()
            Me.UpdateProgess1 = ctrl
            ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control11))
            ctrl.ID = "UpdateProgess1"
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControllblvisitdate() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("label")
            Me.lblvisitdate = ctrl
            ctrl.ID = "lblvisitdate"
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControldivVisitInfo() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Me.divVisitInfo = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "divVisitInfo"
            CType(ctrl, IAttributeAccessor).SetAttribute("title", "Admission Date")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <label id=""lblVDCaption"" >" & vbCrLf & "                    Entry Date</label>" & vbCrLf & "                "))
            parser.AddParsedSubObject(Me.__BuildControllblvisitdate())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControltxtdatefrom() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            Me.txtdatefrom = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtdatefrom"
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Entry Date From")
            CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "15")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "")
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControltxtdateto() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            Me.txtdateto = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtdateto"
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Entry Date To")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "")
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlSearch_txtitems() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            Me.Search_txtitems = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "Search_txtitems"
            CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            CType(ctrl, IAttributeAccessor).SetAttribute("spellcheck", "false")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 25%;")
            ctrl.MaxLength = 100
            ctrl.Value = ""
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Item Name")
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlitemcode() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.itemcode = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "itemcode"
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControltxtRemarksSearch() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            Me.txtRemarksSearch = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtRemarksSearch"
            CType(ctrl, IAttributeAccessor).SetAttribute("spellcheck", "false")
            CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "")
            ctrl.MaxLength = 100
            ctrl.Value = ""
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Remarks : 3 or 4 characters are sufficient for the search")
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlbtnSerchlist() As Button
            Dim ctrl As New Button()
            Me.btnSerchlist = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.AccessKey = "R"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "margin-left: 5px; cursor: pointer")
            ctrl.ToolTip = "Search"
            ctrl.ID = "btnSerchlist"
            ctrl.CssClass = "NewButton"
            ctrl.Text = "Search[Alt+R]"
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlbtnClose() As Button
            Dim ctrl As New Button()
            Me.btnClose = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.AccessKey = "O"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", " cursor: pointer")
            ctrl.ToolTip = "Close"
            ctrl.ID = "btnClose"
            ctrl.CssClass = "NewButton"
            ctrl.Text = "Close[Alt+O]"
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControltxtsearch() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Me.txtsearch = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "txtsearch"
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "         " & vbCrLf & vbCrLf & "        " & vbCrLf & vbCrLf & "                                  " & vbCrLf & "               "))
            parser.AddParsedSubObject(Me.__BuildControltxtdatefrom())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            parser.AddParsedSubObject(Me.__BuildControltxtdateto())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                                        "))
            parser.AddParsedSubObject(Me.__BuildControlSearch_txtitems())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                       "))
            parser.AddParsedSubObject(Me.__BuildControlitemcode())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                      "))
            parser.AddParsedSubObject(Me.__BuildControltxtRemarksSearch())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                                        "))
            parser.AddParsedSubObject(Me.__BuildControlbtnSerchlist())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                                     "))
            parser.AddParsedSubObject(Me.__BuildControlbtnClose())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                               " & vbCrLf & "    "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control15(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(14018, 2255, True))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control17() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(6, 5)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                                        <tr class=""TableData"">" & vbCrLf & "                                                            <td style=""text-align:center"">" & vbCrLf & "                                                                ")
            ctrl.SetStaticString(1, vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td style="""">" & vbCrLf & "                                                                ")
            ctrl.SetStaticString(2, vbCrLf & vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td style="""">" & vbCrLf & "                                                                ")
            ctrl.SetStaticString(3, vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td style=""text-align: right;"">" & vbCrLf & "                                                                ")
            ctrl.SetStaticString(4, vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td style=""white-space:initial;  padding-left:12px;  text-align: left; word-wrap:break-word;width:40% !important;"">" & vbCrLf & "                                                                ")
            ctrl.SetStaticString(5, vbCrLf & "                                                                   ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control17
            Return ctrl
        End Function

        Public Sub __DataBind__control17(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, System.Convert.ToString(container.ItemIndex + 1, CultureInfo.CurrentCulture))
            target.SetDataBoundString(1, System.Convert.ToString((New GenFunction()).GetDateString(CDate(container.DataItem("LDD_DDATE")), "dd/MM/yyyy"), CultureInfo.CurrentCulture))
            target.SetDataBoundString(2, HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("ITEMNAME"), CultureInfo.CurrentCulture)))
            target.SetDataBoundString(3, System.Convert.ToString(Int(container.DataItem("LDN_DQTY")), CultureInfo.CurrentCulture))
            target.SetDataBoundString(4, HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("LDC_REMARK"), CultureInfo.CurrentCulture)))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control18() As TextBox
            Dim ctrl As New TextBox()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "LDC_REMARK"
            ctrl.Visible = False
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control18
            Return ctrl
        End Function

        Public Sub __DataBinding__control18(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As TextBox = CType(sender, TextBox)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Text = System.Convert.ToString(container.DataItem("LDC_REMARK"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control19() As ImageButton
            Dim ctrl As New ImageButton()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ImageUrl = "../Img/Edit.png"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 2px;margin-top:0px")
            ctrl.CommandName = "LDN_SLNO"
            ctrl.CssClass = "NewButton"
            ctrl.ID = "ImgEdit"
            ctrl.ToolTip = "Edit Item"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control19
            Return ctrl
        End Function

        Public Sub __DataBinding__control19(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As ImageButton = CType(sender, ImageButton)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.CommandArgument = System.Convert.ToString(container.DataItem("LDN_SLNO"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control16(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(Me.__BuildControl__control17())
            parser.AddParsedSubObject(Me.__BuildControl__control18())
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(16273, 265, True))
            parser.AddParsedSubObject(Me.__BuildControl__control19())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                        </tr>" & vbCrLf & "                                                    "))
        End Sub

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control20(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    </tbody>" & vbCrLf & "                                                        </table>" & vbCrLf & "                                                    "))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControlrptList() As Repeater
            Dim ctrl As New Repeater()
            Me.rptList = ctrl
            ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control15))
            ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control16))
            ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control20))
            ctrl.ID = "rptList"
            ctrl.Visible = True
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControldivRpt() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Me.divRpt = ctrl
            ctrl.ID = "divRpt"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", " margin-top: 0px; " & vbCrLf & "                                           ")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            parser.AddParsedSubObject(Me.__BuildControlrptList())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control14() As HtmlTableCell
            Dim ctrl As New HtmlTableCell("td")
            ctrl.VAlign = "top"
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                       " & vbCrLf & "                                            "))
            parser.AddParsedSubObject(Me.__BuildControldivRpt())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        " & vbCrLf & "                                     " & vbCrLf & "                                    "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control13(ByVal __ctrl As HtmlTableCellCollection)
            __ctrl.Add(Me.__BuildControl__control14())
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControlSearchROW() As HtmlTableRow
            Dim ctrl As New HtmlTableRow()
            Me.SearchROW = ctrl
            ctrl.ID = "SearchROW"
            Me.__BuildControl__control13(ctrl.Cells)
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControltblUniformWashingList() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Me.tblUniformWashingList = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "tblUniformWashingList"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "LGBorder LGShadow")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-top:1px")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<table  width=""100%"">" & vbCrLf & "                    "))
            parser.AddParsedSubObject(Me.__BuildControlSearchROW())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                       " & vbCrLf & "                  " & vbCrLf & "                </table>" & vbCrLf & vbCrLf))
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlhdnMode() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdnMode = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnMode"
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control22(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(16538, 1786, True))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control24() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                        <tr class=""TableData"" style=""text-align: center;"">" & vbCrLf & "                                            <td >" & vbCrLf & "                                                ")
            ctrl.SetStaticString(1, vbCrLf & "                                                ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control24
            Return ctrl
        End Function

        Public Sub __DataBind__control24(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, System.Convert.ToString(container.DataItem("SLno"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control25() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidSLno"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control25
            Return ctrl
        End Function

        Public Sub __DataBinding__control25(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(container.DataItem("SLno"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control26() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidItemCode"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control26
            Return ctrl
        End Function

        Public Sub __DataBinding__control26(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(container.DataItem("ITEMCODE"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control27() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidstock"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control27
            Return ctrl
        End Function

        Public Sub __DataBinding__control27(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(container.DataItem("LLN_STOCK"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control28() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                                     ")
            ctrl.SetStaticString(1, vbCrLf & "                                                ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control28
            Return ctrl
        End Function

        Public Sub __DataBind__control28(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("ItemName"), CultureInfo.CurrentCulture)))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control29() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidItemName"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control29
            Return ctrl
        End Function

        Public Sub __DataBinding__control29(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(container.DataItem("ITEMNAME"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control30() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnoldslno"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control30
            Return ctrl
        End Function

        Public Sub __DataBinding__control30(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(container.DataItem("LDN_SLNO"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control31() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnReturnNo"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control31
            Return ctrl
        End Function

        Public Sub __DataBinding__control31(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(container.DataItem("IRN_SERIAL"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control32() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnReturnItemSlNo"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control32
            Return ctrl
        End Function

        Public Sub __DataBinding__control32(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(container.DataItem("IRN_LIST_SERIAL"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control33() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnType"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control33
            Return ctrl
        End Function

        Public Sub __DataBinding__control33(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(container.DataItem("Typ"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control34() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td  style=""text-align: right;width:10%"">" & vbCrLf & "                                                ")
            ctrl.SetStaticString(1, vbCrLf & "                                                ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control34
            Return ctrl
        End Function

        Public Sub __DataBind__control34(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, System.Convert.ToString(Int(container.DataItem("LDN_DQTY")), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control35() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidDamageQty"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "text-align:right;")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control35
            Return ctrl
        End Function

        Public Sub __DataBinding__control35(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(Int(container.DataItem("LDN_DQTY")), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control36() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td  style="" text-align: left;width:30%"">" & vbCrLf & "                                                ")
            ctrl.SetStaticString(1, vbCrLf & "                                                ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control36
            Return ctrl
        End Function

        Public Sub __DataBind__control36(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("LDC_REMARK"), CultureInfo.CurrentCulture)))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control37() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidRemarks"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control37
            Return ctrl
        End Function

        Public Sub __DataBinding__control37(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(container.DataItem("LDC_REMARK"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control38() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidEdit"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control38
            Return ctrl
        End Function

        Public Sub __DataBinding__control38(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(container.DataItem("EditMode"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control39() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidRemove"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control39
            Return ctrl
        End Function

        Public Sub __DataBinding__control39(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(container.DataItem("RemoveMode"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control40() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidSaved"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control40
            Return ctrl
        End Function

        Public Sub __DataBinding__control40(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(container.DataItem("SaveMode"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control41() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & vbCrLf & vbCrLf & vbCrLf & "                                               " & vbCrLf & "   " & vbCrLf & vbCrLf & "                                               <div ")
            ctrl.SetStaticString(1, ">" & vbCrLf & "                                                    ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control41
            Return ctrl
        End Function

        Public Sub __DataBind__control41(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, System.Convert.ToString(If(Not IsDBNull(container.DataItem("Typ")), IIf(container.DataItem("Typ") = "D", "style='display:none'", ""), ""), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control42() As ImageButton
            Dim ctrl As New ImageButton()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "imgEdit"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 2px;margin-top:0px")
            ctrl.CssClass = "NewButton"
            ctrl.ImageUrl = "../Img/Edit.png"
            ctrl.ToolTip = "Edit Row"
            ctrl.CommandName = "EditRow"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control42
            Return ctrl
        End Function

        Public Sub __DataBinding__control42(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As ImageButton = CType(sender, ImageButton)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.CommandArgument = System.Convert.ToString(container.DataItem("Slno"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control43() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                                </div>" & vbCrLf & "                                               " & vbCrLf & "  " & vbCrLf & vbCrLf & "                                                " & vbCrLf & vbCrLf & "                                                  " & vbCrLf & "                                          " & vbCrLf & "                                               <div  style="" padding: 1px;"" >" & vbCrLf & "                                              ")
            ctrl.SetStaticString(1, vbCrLf & "                                                   </div>" & vbCrLf & "                                                " & vbCrLf & "                                            </td>" & vbCrLf & "                                             <td style=""width:30px !important;"" >" & vbCrLf & "                                                ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control43
            Return ctrl
        End Function

        Public Sub __DataBind__control43(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, System.Convert.ToString(If(container.DataItem("Typ") = "D", "<img src='../Img/ConfirmGreen.png' title='Approved'/>", ""), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control44() As ImageButton
            Dim ctrl As New ImageButton()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "imgDelete"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 0px;margin-top:0px")
            ctrl.CssClass = "NewButton"
            ctrl.ImageUrl = "../Img/boxclose.png"
            ctrl.ToolTip = "Delete Row"
            ctrl.CommandName = "DeleteRow"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control44
            Return ctrl
        End Function

        Public Sub __DataBinding__control44(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As ImageButton = CType(sender, ImageButton)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.CommandArgument = System.Convert.ToString(container.DataItem("Slno"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control23(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(Me.__BuildControl__control24())
            parser.AddParsedSubObject(Me.__BuildControl__control25())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td  style=""text-align: left;"">" & vbCrLf & "                                           " & vbCrLf & "                                                "))
            parser.AddParsedSubObject(Me.__BuildControl__control26())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                     "))
            parser.AddParsedSubObject(Me.__BuildControl__control27())
            parser.AddParsedSubObject(Me.__BuildControl__control28())
            parser.AddParsedSubObject(Me.__BuildControl__control29())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            parser.AddParsedSubObject(Me.__BuildControl__control30())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            parser.AddParsedSubObject(Me.__BuildControl__control31())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            parser.AddParsedSubObject(Me.__BuildControl__control32())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            parser.AddParsedSubObject(Me.__BuildControl__control33())
            parser.AddParsedSubObject(Me.__BuildControl__control34())
            parser.AddParsedSubObject(Me.__BuildControl__control35())
            parser.AddParsedSubObject(Me.__BuildControl__control36())
            parser.AddParsedSubObject(Me.__BuildControl__control37())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                         " & vbCrLf & "                                            <td  style=""text-align:right;width:30px !important"" >" & vbCrLf & "                                              "))
            parser.AddParsedSubObject(Me.__BuildControl__control38())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            parser.AddParsedSubObject(Me.__BuildControl__control39())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            parser.AddParsedSubObject(Me.__BuildControl__control40())
            parser.AddParsedSubObject(Me.__BuildControl__control41())
            parser.AddParsedSubObject(Me.__BuildControl__control42())
            parser.AddParsedSubObject(Me.__BuildControl__control43())
            parser.AddParsedSubObject(Me.__BuildControl__control44())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                        </tr>" & vbCrLf & "                                    "))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control46() As TextBox
            Dim ctrl As New TextBox()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            ctrl.ID = "txtITEMS"
            CType(ctrl, IAttributeAccessor).SetAttribute("HeaderStyle-HorizontalAlign", "left")
            CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            ctrl.TabIndex = 5
            CType(ctrl, IAttributeAccessor).SetAttribute("spellcheck", "false")
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Item Name")
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width:95%;  text-align: left;" & vbCrLf & "                                                   ")
            CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return ValidAlphabet(event);")
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control47() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "txtITEMactiveList"
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control48() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "txtITEMhideList"
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control49() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "txtstock"
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control50() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "txtoldslno"
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control51() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnReturnNoAdd"
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control52() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnReturnItemSlNoAdd"
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control53() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnTypeAdd"
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control54() As TextBox
            Dim ctrl As New TextBox()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            ctrl.ID = "txtDamageQTY"
            CType(ctrl, IAttributeAccessor).SetAttribute("HeaderStyle-HorizontalAlign", "right")
            ctrl.TabIndex = 6
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Damage QTY")
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "text-align: right;width:90%")
            CType(ctrl, IAttributeAccessor).SetAttribute("AutoComplete", "Off")
            ctrl.MaxLength = 10
            CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control55() As TextBox
            Dim ctrl As New TextBox()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "txtRemarks"
            CType(ctrl, IAttributeAccessor).SetAttribute("HeaderStyle-HorizontalAlign", "right")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "two-digits")
            ctrl.TabIndex = 8
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Remarks")
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "text-align:left; width:97%;")
            CType(ctrl, IAttributeAccessor).SetAttribute("AutoComplete", "Off")
            ctrl.MaxLength = 450
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control56() As ImageButton
            Dim ctrl As New ImageButton()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ImageUrl = "../Img/OK.png"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 2px;margin-top:0px")
            ctrl.CommandName = "AddRow"
            ctrl.TabIndex = 9
            ctrl.CssClass = "NewButton"
            ctrl.ID = "imgAdd"
            ctrl.ToolTip = "Add Item"
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control57() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidFootItemSlno"
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control58() As ImageButton
            Dim ctrl As New ImageButton()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            CType(ctrl, IAttributeAccessor).SetAttribute("src", "../img/boxclose.png")
            ctrl.ID = "imgClear"
            CType(ctrl, IAttributeAccessor).SetAttribute("alt", "clear")
            ctrl.TabIndex = 10
            CType(ctrl, IAttributeAccessor).SetAttribute("title", "Clear")
            ctrl.CommandName = "clearBaseRow"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 0px;margin-top:0px;" & vbCrLf & "                                                    cursor: pointer;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control45(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(18324, 360, True))
            parser.AddParsedSubObject(Me.__BuildControl__control46())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            parser.AddParsedSubObject(Me.__BuildControl__control47())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            parser.AddParsedSubObject(Me.__BuildControl__control48())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                 "))
            parser.AddParsedSubObject(Me.__BuildControl__control49())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                 "))
            parser.AddParsedSubObject(Me.__BuildControl__control50())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                  "))
            parser.AddParsedSubObject(Me.__BuildControl__control51())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            parser.AddParsedSubObject(Me.__BuildControl__control52())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            parser.AddParsedSubObject(Me.__BuildControl__control53())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td   style=""text-align: right;width:10%"">" & vbCrLf & "                                                "))
            parser.AddParsedSubObject(Me.__BuildControl__control54())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td   style=""text-align: left;width:30%"">                                            " & vbCrLf & "                                                "))
            parser.AddParsedSubObject(Me.__BuildControl__control55())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "   " & vbCrLf & "                                         <td style="" text-align:right;width:30px !important"" >" & vbCrLf & "                                                "))
            parser.AddParsedSubObject(Me.__BuildControl__control56())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                                     <td  style=""width:30px !important;text-align:center"" >" & vbCrLf & "                                                "))
            parser.AddParsedSubObject(Me.__BuildControl__control57())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            parser.AddParsedSubObject(Me.__BuildControl__control58())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                        </tr>" & vbCrLf & "                                        </tbody>" & vbCrLf & "                                        </table>" & vbCrLf & "                                    "))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControlrptItemSelection() As Repeater
            Dim ctrl As New Repeater()
            Me.rptItemSelection = ctrl
            ctrl.TemplateControl = Me
            ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control22))
            ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control23))
            ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control45))
            ctrl.ID = "rptItemSelection"
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control21(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <div id=""divItemSelection"" class=""LGBorder"" style=""" & vbCrLf & "                                margin-top:1px;"">" & vbCrLf & "                                "))
            parser.AddParsedSubObject(Me.__BuildControlhdnMode())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            parser.AddParsedSubObject(Me.__BuildControlrptItemSelection())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </div>" & vbCrLf & "                      " & vbCrLf & "                        "))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControlupdPanel1() As UpdatePanel
            Dim ctrl As New UpdatePanel()
            Me.updPanel1 = ctrl
            ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control21))
            ctrl.ID = "updPanel1"
            ctrl.UpdateMode = UpdatePanelUpdateMode.Conditional
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControldivRepeater() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Me.divRepeater = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "divRepeater"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "box-sizing:border-box;width: 100%;")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            parser.AddParsedSubObject(Me.__BuildControlupdPanel1())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlcmdSave() As Button
            Dim ctrl As New Button()
            Me.cmdSave = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "cmdSave"
            ctrl.UseSubmitBehavior = False
            ctrl.AccessKey = "S"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "height:30px;  width: 100px; cursor: pointer;")
            ctrl.TabIndex = 11
            ctrl.Text = "Save[Alt+S]"
            ctrl.CssClass = "NewButton"
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlbtnSearch() As Button
            Dim ctrl As New Button()
            Me.btnSearch = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "btnSearch"
            ctrl.AccessKey = "R"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "height:30px;  width: 100px; cursor: pointer;")
            ctrl.TabIndex = 11
            ctrl.Text = "Search[Alt+R]"
            ctrl.CssClass = "NewButton"
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlcmdClose() As Button
            Dim ctrl As New Button()
            Me.cmdClose = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "cmdClose"
            ctrl.AccessKey = "O"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "height:30px;width: 100px; cursor: pointer;")
            ctrl.Text = "Close[Alt+O]"
            ctrl.TabIndex = 14
            ctrl.CssClass = "NewButton"
            ctrl.UseSubmitBehavior = False
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlhidslnocancel() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hidslnocancel = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidslnocancel"
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControldivbutton() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Me.divbutton = ctrl
            ctrl.ID = "divbutton"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-right: 10px;float:right;padding: 10px;")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            parser.AddParsedSubObject(Me.__BuildControlcmdSave())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                      "))
            parser.AddParsedSubObject(Me.__BuildControlbtnSearch())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            parser.AddParsedSubObject(Me.__BuildControlcmdClose())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            parser.AddParsedSubObject(Me.__BuildControlhidslnocancel())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                " & vbCrLf & "                        "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlDivBottomSave() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Me.DivBottomSave = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "DivBottomSave"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "LGBorder LGShadow")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "position: fixed; bottom: -24px;" & vbCrLf & "        left: 0px; background-color: #f1f1f1; width: 100%; padding: 1px; ")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                      "))
            parser.AddParsedSubObject(Me.__BuildControldivbutton())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control12(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "              " & vbCrLf & "             " & vbCrLf & "              <div class=""subHeader LGBorder LGShadow"" style="""">" & vbCrLf & "                  "))
            parser.AddParsedSubObject(Me.__BuildControldivVisitInfo())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                  "))
            parser.AddParsedSubObject(Me.__BuildControltxtsearch())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                  </div>" & vbCrLf & vbCrLf & vbCrLf))
            parser.AddParsedSubObject(Me.__BuildControltblUniformWashingList())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & "                "))
            parser.AddParsedSubObject(Me.__BuildControldivRepeater())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                   "))
            parser.AddParsedSubObject(Me.__BuildControlDivBottomSave())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "              " & vbCrLf & "                "))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControlUpdatePanel1() As UpdatePanel
            Dim ctrl As New UpdatePanel()
            Me.UpdatePanel1 = ctrl
            ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control12))
            ctrl.ID = "UpdatePanel1"
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlform1() As HtmlForm
            Dim ctrl As New HtmlForm()
            Me.form1 = ctrl
            ctrl.ID = "form1"
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "  "))
            parser.AddParsedSubObject(Me.__BuildControlScriptManager1())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "          "))
            parser.AddParsedSubObject(Me.__BuildControlUpdateProgess1())
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(18684, 893, True))
            parser.AddParsedSubObject(Me.__BuildControlUpdatePanel1())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                " & vbCrLf & "        </div>" & vbCrLf & "    "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControlTree(ByVal __ctrl As laundry_laundryitemdamage_aspx)
            Me.InitializeCulture()
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            parser.AddParsedSubObject(Me.__BuildControl__control2())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "  "))
            parser.AddParsedSubObject(Me.__BuildControlform1())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        <DebuggerNonUserCode()> _
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(laundry_laundryitemdamage_aspx.__stringResource, 0)
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(laundry_laundryitemdamage_aspx.__fileDependencies)
            Me.Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode()> _
        Public Overrides Function GetTypeHashCode() As Integer
            Return 1684542409
        End Function

        <DebuggerNonUserCode()> _
        Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
