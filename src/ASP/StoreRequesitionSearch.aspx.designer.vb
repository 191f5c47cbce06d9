Option Explicit On

Imports System.Globalization
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    Public Class pharmacystore_storerequesitionsearch_aspx
        Inherits Global.PharmacyStore_StorReqSearch
        Implements System.Web.SessionState.IRequiresSessionState

        Public Sub New()
            Me.AppRelativeVirtualPath = "~/PharmacyStore/StoreRequesitionSearch.aspx"
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
            Get
                Return False
            End Get
        End Property

        Private Function BuildTitle() As HtmlTitle
            Dim title As New HtmlTitle()
            Dim parser As IParserAccessor = title
            parser.AddParsedSubObject(New LiteralControl("Item wise Search"))
            Return title
        End Function

        Private Function BuildEmrStyleLink() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "../CSS/EMRStyle.css"
            Dim attributes As IAttributeAccessor = link
            attributes.SetAttribute("rel", "stylesheet")
            attributes.SetAttribute("type", "text/css")
            Return link
        End Function

        Private Function BuildPatientRecordLink() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "../CSS/EMRPatientRecord.css"
            Dim attributes As IAttributeAccessor = link
            attributes.SetAttribute("rel", "stylesheet")
            attributes.SetAttribute("type", "text/css")
            Return link
        End Function

        Private Function BuildJQueryUiLink() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
            Dim attributes As IAttributeAccessor = link
            attributes.SetAttribute("rel", "stylesheet")
            attributes.SetAttribute("type", "text/css")
            Return link
        End Function

        Private Function BuildPaginationLink() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "../CSS/jquery-DT-pagination.css"
            Dim attributes As IAttributeAccessor = link
            attributes.SetAttribute("rel", "stylesheet")
            attributes.SetAttribute("type", "text/css")
            Return link
        End Function

        Private Function BuildControlHead1() As HtmlHead
            Dim head As New HtmlHead("head")
            Head1 = head
            head.ID = "Head1"
            Dim parser As IParserAccessor = head
            parser.AddParsedSubObject(BuildTitle())
            parser.AddParsedSubObject(BuildEmrStyleLink())
            parser.AddParsedSubObject(BuildPatientRecordLink())
            parser.AddParsedSubObject(BuildJQueryUiLink())
            parser.AddParsedSubObject(BuildPaginationLink())
            head.SetRenderMethodDelegate(AddressOf RenderHead1)
            Return head
        End Function

        Private Sub RenderHead1(writer As HtmlTextWriter, container As Control)
            container.Controls(0).RenderControl(writer)
            container.Controls(1).RenderControl(writer)
            container.Controls(2).RenderControl(writer)
            writer.Write(vbCrLf & "     ")
            container.Controls(3).RenderControl(writer)
            writer.Write(vbCrLf & "   " & vbCrLf & "   " & vbCrLf & "   ")
            container.Controls(4).RenderControl(writer)
            writer.Write(vbCrLf & "   " & vbCrLf & vbCrLf &
                "    <script language=""javascript"" src=""../Include/JS/Calendar.js"" type=""text/javascript""></script>" & vbCrLf & vbCrLf &
                "<script src=""../Content/Common.js"" type=""text/javascript""></script>" & vbCrLf)
            writer.Write(HttpUtility.HtmlEncode(Request("Frm")))
            writer.Write(vbCrLf & " " & vbCrLf & vbCrLf)
        End Sub

        Private Function BuildControlScriptManager() As System.Web.UI.ScriptManager
            Dim manager As New System.Web.UI.ScriptManager()
            Me.ScriptManager = manager
            manager.ID = "ScriptManager"
            Return manager
        End Function

        Private Function BuildRequisitionIdItem() As ListItem
            Dim item As New ListItem()
            item.Selected = True
            item.Value = "ReqID"
            item.Text = "Requisition ID"
            Return item
        End Function

        Private Function BuildRequisitionDateItem() As ListItem
            Dim item As New ListItem()
            item.Value = "ReqDATE"
            item.Text = "Requisition Date"
            Return item
        End Function

        Private Function BuildControlddlSearchType() As HtmlSelect
            Dim selectControl As New HtmlSelect()
            ddlSearchType = selectControl
            selectControl.ID = "ddlSearchType"
            Dim parser As IParserAccessor = selectControl
            parser.AddParsedSubObject(BuildRequisitionIdItem())
            parser.AddParsedSubObject(BuildRequisitionDateItem())
            Return selectControl
        End Function

        Private Function BuildControltxthidSearchType() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            txthidSearchType = hidden
            Dim attributes As IAttributeAccessor = hidden
            attributes.SetAttribute("type", "hidden")
            hidden.ID = "txthidSearchType"
            Return hidden
        End Function

        Private Function BuildControltxtRequesitionNo() As HtmlInputText
            Dim input As New HtmlInputText()
            txtRequesitionNo = input
            input.ID = "txtRequesitionNo"
            Dim attributes As IAttributeAccessor = input
            attributes.SetAttribute("class", "Mandatory")
            attributes.SetAttribute("style", "width: 12%;")
            attributes.SetAttribute("placeholder", "Requisition  No....")
            attributes.SetAttribute("type", "text")
            Return input
        End Function

        Private Function BuildOneDayItem() As ListItem
            Dim item As New ListItem()
            item.Selected = True
            item.Value = "1"
            item.Text = "One Day"
            Return item
        End Function

        Private Function BuildTwoDaysItem() As ListItem
            Dim item As New ListItem()
            item.Value = "2"
            item.Text = "Two Days"
            Return item
        End Function

        Private Function BuildThreeDaysItem() As ListItem
            Dim item As New ListItem()
            item.Value = "3"
            item.Text = "Three Days"
            Return item
        End Function

        Private Function BuildFourDaysItem() As ListItem
            Dim item As New ListItem()
            item.Value = "4"
            item.Text = "Four Days"
            Return item
        End Function

        Private Function BuildFiveDaysItem() As ListItem
            Dim item As New ListItem()
            item.Value = "5"
            item.Text = "Five Days"
            Return item
        End Function

        Private Function BuildPeriodItem() As ListItem
            Dim item As New ListItem()
            item.Value = "DT"
            item.Text = "Period"
            Return item
        End Function

        Private Function BuildControlddlSearchDuration() As HtmlSelect
            Dim selectControl As New HtmlSelect()
            ddlSearchDuration = selectControl
            selectControl.ID = "ddlSearchDuration"
            Dim attributes As IAttributeAccessor = selectControl
            attributes.SetAttribute("style", "display:none")
            Dim parser As IParserAccessor = selectControl
            parser.AddParsedSubObject(BuildOneDayItem())
            parser.AddParsedSubObject(BuildTwoDaysItem())
            parser.AddParsedSubObject(BuildThreeDaysItem())
            parser.AddParsedSubObject(BuildFourDaysItem())
            parser.AddParsedSubObject(BuildFiveDaysItem())
            parser.AddParsedSubObject(BuildPeriodItem())
            Return selectControl
        End Function

        Private Function BuildControltxtReqSitionDateFrom() As HtmlInputText
            Dim input As New HtmlInputText()
            txtReqSitionDateFrom = input
            input.ID = "txtReqSitionDateFrom"
            Dim attributes As IAttributeAccessor = input
            attributes.SetAttribute("onclick", "javascript:NewCal('txtReqSitionDateFrom','ddmmyyyy')")
            attributes.SetAttribute("style", "width: 6%;display:none")
            attributes.SetAttribute("placeholder", "Date From")
            attributes.SetAttribute("type", "text")
            Return input
        End Function

        Private Function BuildControltxtReqSitionDateTo() As HtmlInputText
            Dim input As New HtmlInputText()
            txtReqSitionDateTo = input
            input.ID = "txtReqSitionDateTo"
            Dim attributes As IAttributeAccessor = input
            attributes.SetAttribute("onclick", "javascript:NewCal('txtReqSitionDateTo','ddmmyyyy')")
            attributes.SetAttribute("style", "width: 6%;display:none")
            attributes.SetAttribute("placeholder", "Date To")
            attributes.SetAttribute("type", "text")
            Return input
        End Function

        Private Function BuildControlbtnSearch() As HtmlInputButton
            Dim button As New HtmlInputButton()
            btnSearch = button
            Dim attributes As IAttributeAccessor = button
            attributes.SetAttribute("type", "button")
            attributes.SetAttribute("class", "NewButton")
            button.ID = "btnSearch"
            button.Value = "Search[Alt+R]"
            attributes.SetAttribute("accesskey", "r")
            attributes.SetAttribute("style", "height:30px;width:100px;")
            Return button
        End Function

        Private Function BuildControlBtnSearchTemp() As HtmlInputButton
            Dim button As New HtmlInputButton()
            BtnSearchTemp = button
            Dim attributes As IAttributeAccessor = button
            attributes.SetAttribute("type", "button")
            button.ID = "BtnSearchTemp"
            attributes.SetAttribute("style", "display: none;")
            Return button
        End Function

        Private Function BuildControlimgClear() As HtmlInputButton
            Dim button As New HtmlInputButton()
            imgClear = button
            Dim attributes As IAttributeAccessor = button
            attributes.SetAttribute("type", "button")
            attributes.SetAttribute("class", "NewButton")
            button.ID = "imgClear"
            button.Value = "Clear[Alt+C]"
            attributes.SetAttribute("accesskey", "c")
            attributes.SetAttribute("style", "height:30px;width:100px;")
            Return button
        End Function

        Private Function BuildControlbtnClearTemp() As HtmlInputButton
            Dim button As New HtmlInputButton()
            btnClearTemp = button
            Dim attributes As IAttributeAccessor = button
            attributes.SetAttribute("type", "button")
            button.ID = "btnClearTemp"
            attributes.SetAttribute("style", "display: none;")
            Return button
        End Function

        Private Function BuildControlbtnFind() As HtmlInputButton
            Dim button As New HtmlInputButton()
            btnFind = button
            Dim attributes As IAttributeAccessor = button
            attributes.SetAttribute("type", "button")
            button.ID = "btnFind"
            attributes.SetAttribute("style", "display: none;")
            Return button
        End Function

        Private Sub BuildRequestionListHeader(container As Control)
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "                                    <table class=""dataheaderInfo"" style=""width:100%"">" & vbCrLf &
                "                                    <thead>" & vbCrLf &
                "                                    <tr>" & vbCrLf &
                "                                " & vbCrLf &
                "                                        <td style=""width: 2%;text-align:left;padding-left:1.2em;"">Sl No</td>" & vbCrLf &
                "                                        <td style=""text-align:left; width:10%;"">REQUEST ID</td>" & vbCrLf &
                "                                        " & vbCrLf &
                "                                        <td style=""width: 10%;"">REQ DATE</td>" & vbCrLf &
                "                                        <td style=""width: 20%;"">REQFROM</td>" & vbCrLf &
                "                                        <td style=""width: 20%;"">REQUEST TYPE</td>" & vbCrLf &
                "                                        <td  style=""width: 5%;"">QUESTION</td>" & vbCrLf &
                "                                        <td style=""width: 8%;"">CLOSE Y/N</td>" & vbCrLf &
                "                                        <td style=""width: 10%;"">OTH DET</td>  " & vbCrLf &
                "                                    </tr>" & vbCrLf &
                "                                    <tbody class=""GridBody"">" & vbCrLf &
                "                                "))
        End Sub

        Private Function BuildRequestionRowStart() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(3, 2)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                                    <tr>" & vbCrLf & "                                        <td style=""width: 2%;text-align:right;padding-right:1em;"">" & vbCrLf & "                                            ")
            literal.SetStaticString(1, vbCrLf & vbCrLf & "                                           " & vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""text-align:right; width:10%;padding-right:1.5em;"">" & vbCrLf & "                                            ")
            literal.SetStaticString(2, vbCrLf & "                                             ")
            AddHandler literal.DataBinding, AddressOf BindRequestionRowStart
            Return literal
        End Function

        Public Sub BindRequestionRowStart(sender As Object, e As EventArgs)
            Dim literal As DataBoundLiteralControl = DirectCast(sender, DataBoundLiteralControl)
            Dim item As RepeaterItem = DirectCast(literal.BindingContainer, RepeaterItem)
            literal.SetDataBoundString(0, Convert.ToString(item.ItemIndex + 1, CultureInfo.CurrentCulture))
            literal.SetDataBoundString(1, HttpUtility.HtmlEncode(Convert.ToString(item.DataItem("SR_NO"), CultureInfo.CurrentCulture)))
        End Sub

        Private Function BuildSeNoHidden() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            Dim attributes As IAttributeAccessor = hidden
            attributes.SetAttribute("type", "hidden")
            hidden.ID = "hdnSe_no"
            AddHandler hidden.DataBinding, AddressOf BindSeNoHidden
            Return hidden
        End Function

        Public Sub BindSeNoHidden(sender As Object, e As EventArgs)
            Dim hidden As HtmlInputHidden = DirectCast(sender, HtmlInputHidden)
            Dim item As RepeaterItem = DirectCast(hidden.BindingContainer, RepeaterItem)
            hidden.Value = Convert.ToString(item.DataItem("SRC_SLNO"), CultureInfo.CurrentCulture)
        End Sub

        Private Function BuildRequestionRowDetails() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(9, 8)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""text-align:left; width:10%;"">" & vbCrLf & "                                            ")
            literal.SetStaticString(1, vbCrLf & "                                        </td>" & vbCrLf & "                                        " & vbCrLf & "                                        <td  title='")
            literal.SetStaticString(2, "'>" & vbCrLf & "                                            ")
            literal.SetStaticString(3, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 8%;"" title='")
            literal.SetStaticString(4, "'>" & vbCrLf & "                                            ")
            literal.SetStaticString(5, vbCrLf & "                                        </td>" & vbCrLf & "                                         <td style=""width: 8%;"" title='")
            literal.SetStaticString(6, "'>" & vbCrLf & "                                            ")
            literal.SetStaticString(7, vbCrLf & "                                        </td>                                        " & vbCrLf & "                                        <td style=""width: 10%;"" title='")
            literal.SetStaticString(8, "'>" & vbCrLf & "                                            ")
            AddHandler literal.DataBinding, AddressOf BindRequestionRowDetails
            Return literal
        End Function

        Public Sub BindRequestionRowDetails(sender As Object, e As EventArgs)
            Dim literal As DataBoundLiteralControl = DirectCast(sender, DataBoundLiteralControl)
            Dim item As RepeaterItem = DirectCast(literal.BindingContainer, RepeaterItem)
            Dim dateFunctions As New GenFunction()
            literal.SetDataBoundString(0, dateFunctions.GetDateString(CDate(item.DataItem("SRD_DATE")), "dd/MM/yyyy"))
            Dim description As String = HttpUtility.HtmlEncode(Convert.ToString(item.DataItem("OUC_DESC"), CultureInfo.CurrentCulture))
            Dim request As String = HttpUtility.HtmlEncode(Convert.ToString(item.DataItem("SRC_REQUEST"), CultureInfo.CurrentCulture))
            literal.SetDataBoundString(1, description)
            literal.SetDataBoundString(2, If(item.DataItem("REQFrom") = "Outlet", description, "<b style='color: #0a21d4;'>" & description & "</b>"))
            literal.SetDataBoundString(3, request)
            literal.SetDataBoundString(4, request)
            literal.SetDataBoundString(5, request)
            literal.SetDataBoundString(6, request)
            literal.SetDataBoundString(7, HttpUtility.HtmlEncode(Convert.ToString(item.DataItem("SRC_CLOSE"), CultureInfo.CurrentCulture)))
        End Sub

        Private Function BuildCloseImage() As ImageButton
            Dim image As New ImageButton()
            image.TemplateControl = Me
            image.ApplyStyleSheetSkin(Me)
            image.ImageUrl = "~/img/checkmark.png"
            image.CssClass = "NoclickBtn"
            AddHandler image.DataBinding, AddressOf BindCloseImage
            Return image
        End Function

        Public Sub BindCloseImage(sender As Object, e As EventArgs)
            Dim image As ImageButton = DirectCast(sender, ImageButton)
            Dim item As RepeaterItem = DirectCast(image.BindingContainer, RepeaterItem)
            image.Visible = (item.DataItem("SRC_CLOSE") = "Y")
        End Sub

        Private Function BuildCancelImage() As ImageButton
            Dim image As New ImageButton()
            image.TemplateControl = Me
            image.ApplyStyleSheetSkin(Me)
            image.ID = "ImageButton1"
            image.ImageUrl = "~/img/checkmark.png"
            image.CssClass = "NoclickBtn"
            AddHandler image.DataBinding, AddressOf BindCancelImage
            Return image
        End Function

        Public Sub BindCancelImage(sender As Object, e As EventArgs)
            Dim image As ImageButton = DirectCast(sender, ImageButton)
            Dim item As RepeaterItem = DirectCast(image.BindingContainer, RepeaterItem)
            image.Visible = (item.DataItem("SRC_CANCEL") = "Y")
        End Sub

        Private Function BuildFindValButton() As Button
            Dim button As New Button()
            button.TemplateControl = Me
            button.ApplyStyleSheetSkin(Me)
            button.ID = "btnFindVal"
            button.CssClass = "NewButton findval"
            button.CommandName = "FindVal"
            button.Text = "Show Item"
            AddHandler button.DataBinding, AddressOf BindFindValButton
            Return button
        End Function

        Public Sub BindFindValButton(sender As Object, e As EventArgs)
            Dim button As Button = DirectCast(sender, Button)
            Dim item As RepeaterItem = DirectCast(button.BindingContainer, RepeaterItem)
            button.CommandArgument = Convert.ToString(item.DataItem("SRC_SLNO"), CultureInfo.CurrentCulture)
        End Sub

        Private Sub BuildRequestionListItem(container As Control)
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(BuildRequestionRowStart())
            parser.AddParsedSubObject(BuildSeNoHidden())
            parser.AddParsedSubObject(BuildRequestionRowDetails())
            parser.AddParsedSubObject(BuildCloseImage())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 8%;"">" & vbCrLf & "  " & vbCrLf & "                                              "))
            parser.AddParsedSubObject(BuildCancelImage())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 10%;""> " & vbCrLf & "                                            "))
            parser.AddParsedSubObject(BuildFindValButton())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                       " & vbCrLf & vbCrLf & "                                        </td>" & vbCrLf & "                                    </tr>" & vbCrLf & "                                "))
        End Sub

        Private Sub BuildRequestionListFooter(container As Control)
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </tbody>" & vbCrLf & "                                    </table>" & vbCrLf & "                                "))
        End Sub

        Private Function BuildControlrptRequestionList() As Repeater
            Dim list As New Repeater()
            rptRequestionList = list
            list.HeaderTemplate = New CompiledTemplateBuilder(AddressOf BuildRequestionListHeader)
            list.ItemTemplate = New CompiledTemplateBuilder(AddressOf BuildRequestionListItem)
            list.FooterTemplate = New CompiledTemplateBuilder(AddressOf BuildRequestionListFooter)
            list.ID = "rptRequestionList"
            list.Visible = True
            Return list
        End Function

        Private Function BuildControlhdnSelectedSRC_SLNO() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hdnSelectedSRC_SLNO = hidden
            Dim attributes As IAttributeAccessor = hidden
            attributes.SetAttribute("type", "hidden")
            hidden.ID = "hdnSelectedSRC_SLNO"
            Return hidden
        End Function

        Private Sub BuildItemListHeader(container As Control)
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "                                    <table class=""dataheaderInfo"" style=""width:100%"">" & vbCrLf &
                "                                    <thead>" & vbCrLf &
                "                                    <tr>" & vbCrLf &
                "                                " & vbCrLf &
                "                                        <td style=""width: 5%"">Sl NO</td>" & vbCrLf &
                "                                        <td style=""width: 5%;"">Med NAME</td>" & vbCrLf &
                "                                        <td style=""width: 8%;text-align:right;"">Qty</td>" & vbCrLf &
                "                                        <td style=""width: 10%;text-align:right;"">SupPlied</td>" & vbCrLf &
                "                                        <td style=""width: 8%;text-align:right;"">Cancel</td>" & vbCrLf &
                "                                        <td style=""width: 8%;text-align:right; padding-right:20px;"">Pend</td>" & vbCrLf &
                "                                        <td style=""width: 10%;"">" & vbCrLf &
                "                                           Item" & vbCrLf &
                "                                        </td>" & vbCrLf &
                "                                    </tr>" & vbCrLf &
                "                                    <tbody class=""GridBody"">" & vbCrLf &
                "                                "))
        End Sub

        Private Function BuildItemRowStart() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(10, 9)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                                    <tr>" & vbCrLf & "                                        <td style=""width: 5%"">" & vbCrLf & "                                            ")
            literal.SetStaticString(1, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 5%;"">" & vbCrLf & "                                            ")
            literal.SetStaticString(2, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 8%;text-align:right;"">" & vbCrLf & "                                            ")
            literal.SetStaticString(3, vbCrLf & "                                            " & vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 10%;text-align:right;"" title='")
            literal.SetStaticString(4, "'>" & vbCrLf & "                                            ")
            literal.SetStaticString(5, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 8%;text-align:right;"" title='")
            literal.SetStaticString(6, "'>" & vbCrLf & "                                            ")
            literal.SetStaticString(7, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 8%;text-align:right; padding-right:20px;"">" & vbCrLf & "                                            ")
            literal.SetStaticString(8, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 10%;"" title='")
            literal.SetStaticString(9, "'>" & vbCrLf & "                                           " & vbCrLf & "                                           ")
            AddHandler literal.DataBinding, AddressOf BindItemRowStart
            Return literal
        End Function

        Public Sub BindItemRowStart(sender As Object, e As EventArgs)
            Dim literal As DataBoundLiteralControl = DirectCast(sender, DataBoundLiteralControl)
            Dim item As RepeaterItem = DirectCast(literal.BindingContainer, RepeaterItem)
            literal.SetDataBoundString(0, Convert.ToString(item.ItemIndex + 1, CultureInfo.CurrentCulture))
            literal.SetDataBoundString(1, HttpUtility.HtmlEncode(StrConv(CStr(item.DataItem("ITC_DESC")), VbStrConv.ProperCase)))
            literal.SetDataBoundString(2, HttpUtility.HtmlEncode(Convert.ToString(item.DataItem("SRN_QTY"), CultureInfo.CurrentCulture)))
            literal.SetDataBoundString(3, HttpUtility.HtmlEncode(Convert.ToString(item.DataItem("SRN_SUPQTY"), CultureInfo.CurrentCulture)))
            literal.SetDataBoundString(4, HttpUtility.HtmlEncode(Convert.ToString(item.DataItem("SRN_SUPQTY"), CultureInfo.CurrentCulture)))
            literal.SetDataBoundString(5, HttpUtility.HtmlEncode(Convert.ToString(item.DataItem("SRN_CANQTY"), CultureInfo.CurrentCulture)))
            literal.SetDataBoundString(6, HttpUtility.HtmlEncode(Convert.ToString(item.DataItem("SRN_CANQTY"), CultureInfo.CurrentCulture)))
            literal.SetDataBoundString(7, HttpUtility.HtmlEncode(Convert.ToString(item.DataItem("SRN_PNDQTY"), CultureInfo.CurrentCulture)))
            literal.SetDataBoundString(8, HttpUtility.HtmlEncode(Convert.ToString(item.DataItem("SRD_DEPAUTH"), CultureInfo.CurrentCulture)))
        End Sub

        Private Function BuildDepAuthImage() As ImageButton
            Dim image As New ImageButton()
            image.TemplateControl = Me
            image.ApplyStyleSheetSkin(Me)
            image.ImageUrl = "~/img/checkmark.png"
            image.CssClass = "NoclickBtn"
            AddHandler image.DataBinding, AddressOf BindDepAuthImage
            Return image
        End Function

        Public Sub BindDepAuthImage(sender As Object, e As EventArgs)
            Dim image As ImageButton = DirectCast(sender, ImageButton)
            Dim item As RepeaterItem = DirectCast(image.BindingContainer, RepeaterItem)
            image.Visible = (item.DataItem("SRD_DEPAUTH") = "Y")
        End Sub

        Private Function BuildGenAuthCell() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 10%;"" title='")
            literal.SetStaticString(1, "'>" & vbCrLf & "                                           " & vbCrLf & "                                           ")
            AddHandler literal.DataBinding, AddressOf BindGenAuthCell
            Return literal
        End Function

        Public Sub BindGenAuthCell(sender As Object, e As EventArgs)
            Dim literal As DataBoundLiteralControl = DirectCast(sender, DataBoundLiteralControl)
            Dim item As RepeaterItem = DirectCast(literal.BindingContainer, RepeaterItem)
            literal.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(item.DataItem("SRD_GENAUTH"), CultureInfo.CurrentCulture)))
        End Sub

        Private Function BuildGenAuthImage() As ImageButton
            Dim image As New ImageButton()
            image.TemplateControl = Me
            image.ApplyStyleSheetSkin(Me)
            image.ImageUrl = "~/img/checkmark.png"
            image.CssClass = "NoclickBtn"
            AddHandler image.DataBinding, AddressOf BindGenAuthImage
            Return image
        End Function

        Public Sub BindGenAuthImage(sender As Object, e As EventArgs)
            Dim image As ImageButton = DirectCast(sender, ImageButton)
            Dim item As RepeaterItem = DirectCast(image.BindingContainer, RepeaterItem)
            image.Visible = (item.DataItem("SRD_GENAUTH") = "Y")
        End Sub

        Private Sub BuildItemListItem(container As Control)
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(BuildItemRowStart())
            parser.AddParsedSubObject(BuildDepAuthImage())
            parser.AddParsedSubObject(BuildGenAuthCell())
            parser.AddParsedSubObject(BuildGenAuthImage())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                       " & vbCrLf & "                                    </tr>" & vbCrLf & "                                "))
        End Sub

        Private Sub BuildItemListFooter(container As Control)
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </tbody>" & vbCrLf & "                                    </table>" & vbCrLf & "                                "))
        End Sub

        Private Function BuildControlrptRequestionItemList() As Repeater
            Dim list As New Repeater()
            rptRequestionItemList = list
            list.HeaderTemplate = New CompiledTemplateBuilder(AddressOf BuildItemListHeader)
            list.ItemTemplate = New CompiledTemplateBuilder(AddressOf BuildItemListItem)
            list.FooterTemplate = New CompiledTemplateBuilder(AddressOf BuildItemListFooter)
            list.ID = "rptRequestionItemList"
            list.Visible = True
            Return list
        End Function

        Private Function BuildControlSummaryDiv() As HtmlGenericControl
            Dim summary As New HtmlGenericControl("div")
            SummaryDiv = summary
            summary.TemplateControl = Me
            summary.ID = "SummaryDiv"
            Dim attributes As IAttributeAccessor = summary
            attributes.SetAttribute("style", "width:100%;height:100%; background-color:white;margin-top:36px;   padding: 3px;" & vbCrLf & "    box-sizing:border-box;")
            Dim parser As IParserAccessor = summary
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    " & vbCrLf & "                   " & vbCrLf & "                            "))
            parser.AddParsedSubObject(BuildControlddlSearchType())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                       " & vbCrLf & "                        "))
            parser.AddParsedSubObject(BuildControltxthidSearchType())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            parser.AddParsedSubObject(BuildControltxtRequesitionNo())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            " & vbCrLf & "                             <label for=""ddlSearchDuration"" style=""display:none"" >Last:</label>" & vbCrLf & "                            "))
            parser.AddParsedSubObject(BuildControlddlSearchDuration())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                       " & vbCrLf & "                        " & vbCrLf & "                        <label for=""txtReqSitionDateFrom""  style=""display:none"" id=""lblFromDate"">From:</label>" & vbCrLf & "                        "))
            parser.AddParsedSubObject(BuildControltxtReqSitionDateFrom())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <label for=""txtReqSitionDateTo"" id=""lblToDate"" style=""display:none"">To:</label>" & vbCrLf & "                        "))
            parser.AddParsedSubObject(BuildControltxtReqSitionDateTo())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                      " & vbCrLf & "                     " & vbCrLf & "                         "))
            parser.AddParsedSubObject(BuildControlbtnSearch())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            " & vbCrLf & "                        "))
            parser.AddParsedSubObject(BuildControlBtnSearchTemp())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                       " & vbCrLf & "                         "))
            parser.AddParsedSubObject(BuildControlimgClear())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                             "))
            parser.AddParsedSubObject(BuildControlbtnClearTemp())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                         "))
            parser.AddParsedSubObject(BuildControlbtnFind())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    " & vbCrLf & "         " & vbCrLf & "                        " & vbCrLf & "                    " & vbCrLf & "                         <div class=""LGBorder"" id=""div1"" style=""height: 49%;margin-top:2px;"">" & vbCrLf & "                            "))
            parser.AddParsedSubObject(BuildControlrptRequestionList())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            parser.AddParsedSubObject(BuildControlhdnSelectedSRC_SLNO())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </div>" & vbCrLf & "                        <div class=""LGBorder"" id=""div2""  style=""margin-top:2px;height: 49%;"">" & vbCrLf & "                        "))
            parser.AddParsedSubObject(BuildControlrptRequestionItemList())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </div>" & vbCrLf & "                    "))
            Return summary
        End Function

        Private Sub BuildUpdatePanelContent(container As Control)
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            parser.AddParsedSubObject(BuildControlSummaryDiv())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        End Sub

        Private Function BuildSearchTrigger() As AsyncPostBackTrigger
            Dim trigger As New AsyncPostBackTrigger()
            trigger.ControlID = "BtnSearchTemp"
            trigger.EventName = "ServerClick"
            Return trigger
        End Function

        Private Function BuildClearTrigger() As AsyncPostBackTrigger
            Dim trigger As New AsyncPostBackTrigger()
            trigger.ControlID = "btnClearTemp"
            trigger.EventName = "ServerClick"
            Return trigger
        End Function

        Private Sub BuildUpdatePanelTriggers(triggers As UpdatePanelTriggerCollection)
            triggers.Add(BuildSearchTrigger())
            triggers.Add(BuildClearTrigger())
        End Sub

        Private Function BuildControlUpdatePanel() As System.Web.UI.UpdatePanel
            Dim panel As New System.Web.UI.UpdatePanel()
            Me.UpdatePanel = panel
            panel.ContentTemplate = New CompiledTemplateBuilder(AddressOf BuildUpdatePanelContent)
            panel.ID = "UpdatePanel"
            BuildUpdatePanelTriggers(panel.Triggers)
            Return panel
        End Function

        Private Function BuildControlhdnActive() As HiddenField
            Dim hidden As New HiddenField()
            hdnActive = hidden
            hidden.ID = "hdnActive"
            Return hidden
        End Function

        Private Function BuildControlform1() As HtmlForm
            Dim form As New HtmlForm()
            form1 = form
            form.ID = "form1"
            Dim parser As IParserAccessor = form
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <div>" & vbCrLf & "        "))
            parser.AddParsedSubObject(BuildControlScriptManager())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "         " & vbCrLf & "         " & vbCrLf & "        "))
            parser.AddParsedSubObject(BuildControlUpdatePanel())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            parser.AddParsedSubObject(BuildControlhdnActive())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    </div>" & vbCrLf & "    "))
            Return form
        End Function

        Private Sub BuildControlTree(page As pharmacystore_storerequesitionsearch_aspx)
            InitializeCulture()
            Dim parser As IParserAccessor = page
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            parser.AddParsedSubObject(BuildControlHead1())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
            parser.AddParsedSubObject(BuildControlform1())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            BuildControlTree(Me)
            Request.ValidateInput()
        End Sub

        Public Overrides Function GetTypeHashCode() As Integer
            Return 1436333693
        End Function
    End Class
End Namespace
