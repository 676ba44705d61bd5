Imports System.Data
Imports System.Web.HttpException
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Web.UI
Imports System.Web.HttpContext
Imports System.Data.SqlClient


Imports Cylaza.Sysatro.CAS.Domain
Imports Cylaza.Sysatro.CAS.Core

Partial Public Class Billing_LabRefundSearch
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState
    Dim BillingBLL As New BillingBLL
    Dim _HospitalDto As New HospitalDto
    Dim decimalCount As Decimal
    Dim _HospSettingDto As New HospitalSettingsDto
    Dim _HospitalBll As New HospitalBLL
    Dim _criteria As New Criteria
    Dim _genFun As New GenFunction
    Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            ' Request finds the module key in the query string or form, and this also runs on
            ' postbacks, so the hidden field follows the current request.
            hfMdule.Value = Request("module")
            If Not IsPostBack Then
                ' Only the first GET fills both dates with today, in the invariant dd/MM/yyyy form
                ' that SearchRefund parses exactly, so the opening list holds today's refunds of
                ' the session's outlet.
                txtRefrmdate.Value = DateTime.Now.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
                txtReTodate.Value = DateTime.Now.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
                SearchRefund()
            End If
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Returns the page to its opening state: boxes emptied, both dates set to today, the grid
    ''' emptied, then today's refunds searched again.
    ''' </summary>
    Protected Sub btnClear_ServerClick(sender As Object, e As EventArgs) Handles btnClear.ServerClick
        txtPatientID.Value = ""
        txtRefrmdate.Value = DateTime.Now.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
        txtReTodate.Value = DateTime.Now.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
        txtRefund.Value = ""
        grdPatients.DataSource = Nothing : grdPatients.DataBind()
        _genFun.RunScript(Me, "dateload();", False)
        SearchRefund()

    End Sub

    ''' <summary>
    ''' Date format errors thrown by SearchRefund become a warning, and the message is
    ''' JavaScript-encoded because it sits inside a quoted script string.
    ''' </summary>
    Protected Sub btnPatientSearch_Click(sender As Object, e As EventArgs) Handles btnPatientSearch.Click
        Try
            SearchRefund()
        Catch ex As Exception
            _genFun.RunScript(Me, "ShowError('Warning','" + System.Web.HttpUtility.JavaScriptStringEncode(ex.Message) + "');dateload();", True)
        End Try
    End Sub
    ''' <summary>
    ''' Builds a SQL condition from the posted box values, passes it to SearchLabRefund and binds
    ''' the result, so the search, clear and paging handlers can all call it to rebuild the list.
    ''' </summary>
    Private Sub SearchRefund()
        txtPatientID.Value = txtPatientID.Value.Replace("'", "").Trim()
        Dim dtRefund As DateTime
        Dim dtToRefund As DateTime
        Dim BillingBLL As New BillingBLL
        Dim Criteria As String = ""
        Dim DT As New DataTable
        If txtPatientID.Value.Trim.Length > 0 Then
            Dim PatientBLL As New PatientBLL
            ' Letters are upper-cased and the digits zero-padded to ten characters, e.g. ab12
            ' becomes AB00000012; AB\ has no digit part and stays as typed, with the encoder
            ' escaping its backslash as \\.
            txtPatientID.Value = PatientBLL.PatientNumberConvert(txtPatientID.Value.Trim())
            RunScript("$('#txtPatientID').val('" + System.Web.HttpUtility.JavaScriptStringEncode(txtPatientID.Value) + "');")
        End If
        ' An unparsable date throws, and the calling handler shows it as a warning; an empty date
        ' only registers a warning, and the search then runs with no date condition.
        If txtRefrmdate.Value.Trim.Length > 0 Then
            If (_genFun.ConvertToDate(txtRefrmdate.Value.Trim(), dtRefund, "dd/MM/yyyy") = False) Then
                Throw New System.Exception("Error On From Date Format ! ")
            End If
        Else
            _genFun.RunScript(Me, "ShowError('Warning','Please enter from date ');", True)
            txtRefrmdate.Focus()
        End If
        If txtReTodate.Value.Trim.Length > 0 Then
            If (_genFun.ConvertToDate(txtReTodate.Value.Trim(), dtToRefund, "dd/MM/yyyy") = False) Then
                Throw New System.Exception("Error On To Date Format ! ")
            End If
        Else
            _genFun.RunScript(Me, "ShowError('Warning','Please enter to date ');", True)
            txtReTodate.Focus()
        End If

        ' The outlet condition is always added, so only refunds of the session's outlet are
        ' listed; typed values have their single quotes doubled before going into the SQL.
        Criteria = " AND REFUNDBILLMAST.ou_code ='" & CStr(IIf(Session("OutletCode") <> Nothing, Session("OutletCode"), "")).Replace("'", "''") & "'"

        If txtRefund.Value.Trim() = "" Then
        Else
            ' Refund number and patient ID match anywhere in the stored value, through LIKE with %
            ' on both sides.
            Criteria += " AND REFUNDBILLMAST.RF_NO LIKE '%" & txtRefund.Value.Trim().Replace("'", "''") & "%'"
        End If
        If txtPatientID.Value.Trim() = "" Then
        Else
            Criteria += "  AND BILLMAST.PT_NO LIKE '%" & txtPatientID.Value.Trim().Replace("'", "''") & "%'"
        End If
        If txtRefrmdate.Value = "" And txtReTodate.Value = "" Then
        Else
            If txtRefrmdate.Value <> "" And txtReTodate.Value <> "" Then
                ' Both dates are rendered again from the parsed values, and TRUNC drops the time
                ' of day, so both ends are inclusive whole days and a refund at 23:00 on the
                ' to-date still matches.
                Criteria += " AND TRUNC (REFUNDBILLMAST.rfd_date) >=TO_DATE ('" & dtRefund.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "', 'dd/mm/yyyy') AND TRUNC (REFUNDBILLMAST.rfd_date) <=TO_DATE ('" & dtToRefund.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "', 'dd/mm/yyyy')"
            End If
        End If

        DT = BillingBLL.SearchLabRefund(Criteria)
        If DT.Rows.Count > 0 Then
            grdPatients.DataSource = DT
            grdPatients.DataBind()
        Else
            grdPatients.DataSource = DT
            grdPatients.DataBind()
        End If
        _genFun.RunScript(Me, "dateload();", False)
    End Sub
    ''' <summary>
    ''' Used only to echo the patient ID; ScriptManager emits one block per type and key, so the key
    ''' joins the current second with a value from Rnd, and failures are logged rather than thrown.
    ''' </summary>
    Private Sub RunScript(ByVal Script As String, Optional addScriptTag As Boolean = False)
        Try
            If addScriptTag Then
                Script = "$(document).ready(function() {   " & Script & "});"
            End If
            ScriptManager.RegisterClientScriptBlock(Me, [GetType](), DateTime.Now.ToString("yyyyMMddHHmmss") & Rnd(1500), Script, True)
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' GridView puts every row in tbody by default; this moves the header and top pager into thead
    ''' and the bottom pager into tfoot, and checks each row because it is Nothing when not
    ''' rendered.
    ''' </summary>
    Protected Sub grdPatients_DataBound(sender As Object, e As EventArgs) Handles grdPatients.DataBound
        grdPatients.UseAccessibleHeader = True
        If Not IsNothing(grdPatients.HeaderRow) Then
            grdPatients.HeaderRow.TableSection = TableRowSection.TableHeader
        End If
        If Not IsNothing(grdPatients.TopPagerRow) Then
            grdPatients.TopPagerRow.TableSection = TableRowSection.TableHeader
        End If
        If Not IsNothing(grdPatients.BottomPagerRow) Then
            grdPatients.BottomPagerRow.TableSection = TableRowSection.TableFooter
        End If
    End Sub

    Protected Sub grdPatients_PageIndexChanging(sender As Object, e As GridViewPageEventArgs) Handles grdPatients.PageIndexChanging
        ' The index is set before SearchRefund rebinds, since the table is fetched again on each
        ' postback from the same box values.
        grdPatients.PageIndex = e.NewPageIndex
        Try
            SearchRefund()
        Catch ex As Exception
            _genFun.RunScript(Me, "ShowError('Warning','" + System.Web.HttpUtility.JavaScriptStringEncode(ex.Message) + "');dateload();", True)
        End Try
    End Sub

    Protected Sub grdPatients_RowDataBound(sender As Object, e As GridViewRowEventArgs) Handles grdPatients.RowDataBound
        If (e.Row.RowType = DataControlRowType.DataRow) Then
            ' For each data row the hospital list is read again, and its first entry's decimal
            ' count formats cell 6, e.g. 150.5 with two decimals becomes 150.50.
            _HospitalDto = _HospitalBll.Retrieve(_criteria).ElementAtOrDefault(0)
            decimalCount = Convert.ToDecimal(_HospitalDto.HospitalDecimal)
            e.Row.Cells(6).Text = FormatNumber(e.Row.Cells(6).Text, decimalCount)
        End If
        If grdPatients.Rows.Count > 0 Then
            grdPatients.HeaderRow.TableSection = TableRowSection.TableHeader
        End If
    End Sub
End Class
