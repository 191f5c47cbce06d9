' Code-behind for a page that searches store requisitions by requisition number or date range and
' shows the items of a chosen requisition. A search fills the upper repeater through
' PharmacyStoreBLL, passing the StoreCounter session value. Choosing a row, or pressing Find with
' the value in hdnActive, loads that requisition's items into the lower repeater. Every load
' re-runs client script that highlights the chosen row and refreshes the search-type and duration
' controls. Errors are logged and shown through client ShowError calls rather than rethrown.
Imports System.Data
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System
Imports System.IO
Imports System.Globalization
Imports Cylaza.Mediware.CAS.Domain
Imports System.Web
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Partial Public Class PharmacyStore_StorReqSearch
    Inherits System.Web.UI.Page
    Dim _genFn As New GenFunction
    Private objBLL As New PharmacyStoreBLL

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            _genFn.CheckSession()

            If Not IsPostBack Then

                ' The To date defaults to today only on first load, so later postbacks keep what
                ' the user typed.
                txtReqSitionDateTo.Value = Date.Now.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)

            End If

            If hdnActive.Value.Length > 0 Then
                ' The value is JavaScript-encoded so quotes in it cannot break out of the selector
                ' string.
                Dim scriptText = String.Format("$('#div1').find('input[value=""{0}""]').closest('tr').addClass('active');", HttpUtility.JavaScriptStringEncode(hdnActive.Value))
                _genFn.RunScript(Me, scriptText, True)
            End If
            ' This runs on every request, so the client-side search-type and duration state is
            ' restored after each postback.
            _genFn.RunScript(Me, "checkDuration();checkSearchType();", True)
            _genFn.CheckSession()

        Catch ex As Exception
            ' Load failures are only logged; the page still renders.
            _genFn.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    Protected Sub btnFind_ServerClick(sender As Object, e As EventArgs) Handles btnFind.ServerClick

        FillItemRepeater(hdnActive.Value)

    End Sub


    Protected Sub BtnSearchTemp_ServerClick(sender As Object, e As EventArgs) Handles BtnSearchTemp.ServerClick

        ' This reads ddlSearchType, while FillRepeater branches on txthidSearchType.
        If txtRequesitionNo.Value = "" And ddlSearchType.Value = "ReqID" Then
            _genFn.RunScript(Me, "ShowError('Warning','Enter the Requesition no');", True)
            Exit Sub
        End If
        ' Both repeaters are emptied first so items from an earlier selection are not left beside
        ' a new list.
        clearRepeaters()
        FillRepeater()
    End Sub

    Protected Sub btnClearTemp_ServerClick(sender As Object, e As EventArgs) Handles btnClearTemp.ServerClick
        clearRepeaters()
        ' The number box is cleared by client script, not by setting its server value.
        _genFn.RunScript(Me, " $('#txtRequesitionNo').val('');", True)
        txtReqSitionDateFrom.Value = Date.Now.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
        txtReqSitionDateTo.Value = Date.Now.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
    End Sub


    Private Sub FillRepeater()
        Try
            Dim dt As New DataTable
            Dim sSearchValue As String = ""

            Dim dtFrom, dtTo As Date

            ' Dates are parsed only when both are filled in. Otherwise dtFrom and dtTo keep the
            ' default Date value when passed to the BLL.
            If txtReqSitionDateFrom.Value.Trim.Length > 0 And txtReqSitionDateTo.Value.Trim.Length > 0 Then

                If Not _genFn.ConvertToDate(txtReqSitionDateFrom.Value.Trim, dtFrom, "dd/MM/yyyy") Then
                    Throw New Exception("Invalid From Date")
                End If
                If Not _genFn.ConvertToDate(txtReqSitionDateTo.Value.Trim, dtTo, "dd/MM/yyyy") Then
                    Throw New Exception("Invalid To Date")
                End If
            End If

            ' If the hidden type is neither ReqID nor ReqDATE, dt stays an empty table and the "No
            ' Data Available" warning is shown.
            If Me.txthidSearchType.Value = "ReqID" Then
                sSearchValue = txtRequesitionNo.Value

                dt = objBLL.GetREquesitionDetailsList(Session("StoreCounter"), dtFrom, dtTo, txtRequesitionNo.Value)
            ElseIf Me.txthidSearchType.Value = "ReqDATE" Then

                ' sSearchValue is still empty here, so a date search passes no requisition number.
                dt = objBLL.GetREquesitionDetailsList(Session("StoreCounter"), dtFrom, dtTo, sSearchValue)

            End If


            If dt.Rows.Count > 0 Then
                rptRequestionList.DataSource = dt
                rptRequestionList.DataBind()
            Else
                _genFn.RunScript(Me, "ShowError('Warning','No Data Available ');", True)
                ' Binding Nothing clears any rows left from an earlier search.
                rptRequestionList.DataSource = Nothing
                rptRequestionList.DataBind()
            End If


        Catch ex As Exception
            _genFn.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            _genFn.RunScript(Me, "ShowError('Warning','Failed to load List ');", True)
        End Try
    End Sub
    Private Sub FillItemRepeater(ByVal srcSlno As String)
        Try
            ' srcSlno is the row's serial value from hdnSe_no or hdnActive.
            Dim dt As DataTable = objBLL.GetREquesitionitemList(srcSlno)
            If dt.Rows.Count > 0 Then
                rptRequestionItemList.DataSource = dt
                rptRequestionItemList.DataBind()
            Else
                _genFn.RunScript(Me, "ShowError('Warning','No Data Available ');", True)
                rptRequestionItemList.DataSource = Nothing
                rptRequestionItemList.DataBind()
            End If

        Catch ex As Exception
            _genFn.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            _genFn.RunScript(Me, "ShowError('Error','Failed to load List ');", True)
        End Try
    End Sub


    Protected Sub rptRequestionList_ItemCommand(ByVal source As Object, ByVal e As System.Web.UI.WebControls.RepeaterCommandEventArgs) Handles rptRequestionList.ItemCommand

        If e.CommandName = "FindVal" Then

            Dim compValue As String
            Dim buttonClientId As String
            ' Scans every row for the one whose hidden serial matches the command argument and
            ' asks the client to mark its button active. The loop does not stop at the first
            ' match.
            For index As Integer = 0 To rptRequestionList.Items.Count - 1
                With rptRequestionList

                    compValue = DirectCast(.Items(index).FindControl("hdnSe_no"), HtmlInputHidden).Value
                    If (compValue = e.CommandArgument) Then
                        buttonClientId = DirectCast(.Items(index).FindControl("btnFindVal"), Button).ClientID

                        _genFn.RunScript(Me, "setactive('" & buttonClientId & "');", True)

                    End If

                End With

            Next

            FillItemRepeater(e.CommandArgument)

        End If
    End Sub

    ''' <summary>
    ''' Shared by the search and clear handlers to reset both lists before new data is bound.
    ''' </summary>
    Public Sub clearRepeaters()
        rptRequestionList.DataSource = Nothing
        rptRequestionList.DataBind()

        rptRequestionItemList.DataSource = Nothing
        rptRequestionItemList.DataBind()
    End Sub
End Class
