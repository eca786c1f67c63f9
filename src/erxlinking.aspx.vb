Imports System.Web
Imports System.Web.Services
Imports System.Web.Script.Serialization
Imports System.Data
Imports System.Web.HttpContext
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports Cylaza.Mediware.CAS.Core
Imports Cylaza.Mediware.CAS.Domain

''' <summary>
''' Code-behind for the eRx linking page. It lists eRx records for the current pharmacy, gates each
''' row action on a fresh server status check, edits the diagnoses and medicines of one eRx in the
''' prior request panel, and looks up dispensed eRx bills for cancellation. Shared web methods
''' answer client-side status queries.
''' </summary>
Public Class Pharmacy_ErxLinking
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    ''' <summary>
    ''' These declarations are bound by ID to controls in the page markup. WithEvents is what lets
    ''' the handlers below attach with Handles clauses, so renaming a control here or in the markup
    ''' breaks both the binding and its handler.
    ''' </summary>
    Protected WithEvents Head1 As Global.System.Web.UI.HtmlControls.HtmlHead
    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager
    Protected WithEvents aspsearchBtn As Global.System.Web.UI.WebControls.Button
    Protected WithEvents aspsendPABtn As Global.System.Web.UI.WebControls.Button
    Protected WithEvents aspdownloadERXBtn As Global.System.Web.UI.WebControls.Button
    Protected WithEvents aspupadetDispnBtn As Global.System.Web.UI.WebControls.Button
    Protected WithEvents aspWaitngForAuthBtn As Global.System.Web.UI.WebControls.Button
    Protected WithEvents aspremoveBtn As Global.System.Web.UI.WebControls.Button
    Protected WithEvents btnRefreshDownload As Global.System.Web.UI.WebControls.Button
    Protected WithEvents hidcurdate As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidcurday As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidcurmonth As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidcuryear As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    ''' <summary>
    ''' hidrefno, hiddrslno and hiderxupid carry the selected eRx between the browser and the
    ''' server. hiderxupid is the key every status-gated handler passes to Chkcurstat.
    ''' btnERXCancelDispense_ServerClick fills these fields, and btnUpdateDispense reads hidrefno.
    ''' </summary>
    Protected WithEvents hidrefno As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidmemid As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hiddrslno As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hiderxupid As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hfptno As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents txterxrefno As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtmemid As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtPatientName As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtPatientNo As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents cmbStatus As Global.System.Web.UI.HtmlControls.HtmlSelect
    Protected WithEvents cmbInsurance As Global.System.Web.UI.HtmlControls.HtmlSelect
    Protected WithEvents txtFromDate As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtToDate As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents searchBtn As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents btnClear As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents rptErx As Global.System.Web.UI.WebControls.Repeater
    Protected WithEvents GetnewAuthBtn As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents ExtErxBtn As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents RefreshBtn As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents CancelDispensebtn As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents txtPatNo As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtPName As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtPayer As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtMemberID As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtEmiratesID As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtOrderDate As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtDoctor As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents tblpatientdata As Global.System.Web.UI.HtmlControls.HtmlTable
    Protected WithEvents PatientDataDiv As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents lblErxrefNo As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents rptDiagnosys As Global.System.Web.UI.WebControls.Repeater
    Protected WithEvents tblDiagnosys As Global.System.Web.UI.HtmlControls.HtmlTable
    Protected WithEvents rptProirRequest As Global.System.Web.UI.WebControls.Repeater
    Protected WithEvents divPatientOriorRequest As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents lblAllergyMedicine As Global.System.Web.UI.WebControls.Label
    Protected WithEvents btRefresh As Global.System.Web.UI.WebControls.Button
    Protected WithEvents btSave As Global.System.Web.UI.WebControls.Button
    Protected WithEvents btPriorRequest As Global.System.Web.UI.WebControls.Button
    Protected WithEvents CloseButton As Global.System.Web.UI.WebControls.Button
    Protected WithEvents btErxEdit As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents bterxDiagnosisSave As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents btnCanelDiagnosis As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents btnStatusCheck As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents btnPtAuth As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents btnUpdateDispense As Global.System.Web.UI.HtmlControls.HtmlInputButton
    ''' <summary>
    ''' hfDignosysDrslno is the single key for the prior request panel. LoadDiagnosis,
    ''' BindERXPatient, LoadERXMedicineDetails and the diagnosis save all read it, so it must be set
    ''' on the client before btErxEdit or btnRefreshDownload posts back.
    ''' </summary>
    Protected WithEvents hfDignosysPtNo As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents hfDignosysDrslno As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents hfexrsDoCode As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents hferxStatus As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents hfbmcSlbo As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents Div1 As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents UpdatePanel7 As Global.System.Web.UI.UpdatePanel
    Protected WithEvents divPriorRequest As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents txtErxRefNoCancel As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents btnCancelErxSerach As Global.System.Web.UI.WebControls.Button
    Protected WithEvents rptDispenseCancel As Global.System.Web.UI.WebControls.Repeater
    Protected WithEvents btnRefund As Global.System.Web.UI.WebControls.Button
    Protected WithEvents divCancelDispense As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents btnERXCancelDispense As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents btbindgrid As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents UpdatePanel1 As Global.System.Web.UI.UpdatePanel
    Protected WithEvents rptAllergicMed As Global.System.Web.UI.WebControls.Repeater
    Protected WithEvents btAllergicMed As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents UpdatePanel4 As Global.System.Web.UI.UpdatePanel
    Protected WithEvents divAllergicMedicine As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents priorauthstat As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents extErxFrame As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    Dim DT As New DataTable
    ''' <summary>
    ''' _genFun supplies the session check, client script registration, date parsing and formatting,
    ''' and error logging used throughout the page.
    ''' </summary>
    Dim _genFun As New GenFunction
    ''' <summary>
    ''' _objpharmacy is the pharmacy data-access object that most handlers query. A few methods
    ''' create their own PharmacyBLL instead.
    ''' </summary>
    Private _objpharmacy As New PharmacyBLL
    ''' <summary>
    ''' ASP.NET creates a new page instance for every request. These tables and Crdate are therefore
    ''' empty again on each postback and hold data only within the request that fills them.
    ''' </summary>
    Dim PhdateDT As New DataTable
    Dim PhParamDT As New DataTable
    Dim PhInsurDT As New DataTable
    Dim ErxDetailsDT As New DataTable
    ''' <summary>
    ''' Crdate is set only by SetLoadData. It is the pharmacy working date, or the server clock when
    ''' that date is missing.
    ''' </summary>
    Dim Crdate As Date

    ''' <summary>
    ''' Load runs before any control event handler. Scripts registered here are therefore emitted
    ''' ahead of the scripts that the click handlers register later in the same request.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        _genFun.CheckSession()

        _genFun.RunScript(Me, "setPageNation();setdate();", False)
        Try
            ' If the PHCounter session entry is missing, ToString throws and the Catch redirects.
            ' A missing value and an empty value both end at the login page.
            If Session("PHCounter").ToString <> "" Then
            Else
                Response.Redirect("../Login.aspx")
            End If
        Catch ex As Exception
            Response.Redirect("../Login.aspx")
        End Try
        ' Default filters and the first grid load happen only on the first GET. On a postback the
        ' grid is rebound by whichever handler runs.
        If Not IsPostBack Then
            SetLoadData()
        End If
        ' Both side panels are hidden on every request. Handlers that need a panel open register a
        ' display:block script afterwards, and because those handlers run after Load, their script
        ' wins.
        _genFun.RunScript(Me, "$('#divPriorRequest').css('display', 'none');", True)
        _genFun.RunScript(Me, "$('#divCancelDispense').css('display', 'none');", True)
    End Sub

    ''' <summary>
    ''' The to-date comes first and the from-date second, which is why every caller passes cdate
    ''' before fdate. The optional from tag suppresses the not-found warning when it is "pl"
    ''' (initial load) or "CancelDispense".
    ''' </summary>
    Public Sub bindRpt(ByVal cdat As Date, ByVal fdat As Date, Optional ByVal from As String = "")
        Try
            Dim DrSlno As String = ""
            ' The database query is limited only by pharmacy code and date range. All the other
            ' search fields are applied below as an in-memory DataView filter on the returned
            ' rows.
            ErxDetailsDT = _objpharmacy.GetErxDetails(Session("PHCode").ToString, fdat, cdat, DrSlno)
            Dim dataView As DataView = New DataView(ErxDetailsDT)

            ' Each filter is appended with " AND " when one already exists, and single quotes are
            ' doubled so that the value stays a string literal. For example, status Bill Now with
            ' insurance X1 produces "CURRENT_STAT = 'Bill Now' AND in_code = 'X1'".
            If cmbStatus.Value <> "" Then
                dataView.RowFilter = If(dataView.RowFilter = "", "", dataView.RowFilter & " AND ") & "CURRENT_STAT = '" & cmbStatus.Value.Replace("'", "''") & "'"
            End If
            If cmbInsurance.Value <> "" Then
                dataView.RowFilter = If(dataView.RowFilter = "", "", dataView.RowFilter & " AND ") & "in_code = '" & cmbInsurance.Value.Replace("'", "''") & "'"
            End If
            If txterxrefno.Value <> "" Then
                dataView.RowFilter = If(dataView.RowFilter = "", "", dataView.RowFilter & " AND ") & "ERXREFNO = '" & txterxrefno.Value.Replace("'", "''") & "'"
            End If
            If txtmemid.Value <> "" Then
                dataView.RowFilter = If(dataView.RowFilter = "", "", dataView.RowFilter & " AND ") & "memberid = '" & txtmemid.Value.Replace("'", "''") & "'"
            End If
            If txtPatientName.Value <> "" Then
                ' The name filter is a contains match. The text "ali" becomes PTC_PTNAME like
                ' '%ali%' and matches any name holding those letters anywhere.
                dataView.RowFilter = If(dataView.RowFilter = "", "", dataView.RowFilter & " AND ") & "PTC_PTNAME like '%" & txtPatientName.Value.Replace("'", "''") & "%'"
            End If
            ' The typed patient number is normalised by PatientNumberConvert and written back into
            ' txtPatientNo. The pt_no filter below and the next postback therefore both use the
            ' converted form. The value is also copied into the client field txtPatientID after
            ' JavaScript string encoding.
            If txtPatientNo.Value.Trim.Length > 0 Then
                Dim objPatientBLL = New Cylaza.Mediware.CAS.Domain.PatientBLL()
                txtPatientNo.Value = objPatientBLL.PatientNumberConvert(txtPatientNo.Value.Trim)
                RunScript("$('#txtPatientID').val('" & HttpUtility.JavaScriptStringEncode(txtPatientNo.Value) & "');", False)
            End If

            ' This test comes after the conversion above, so the filter compares pt_no with the
            ' converted number, not the raw input.
            If txtPatientNo.Value <> "" Then
                dataView.RowFilter = If(dataView.RowFilter = "", "", dataView.RowFilter & " AND ") & "pt_no = '" & txtPatientNo.Value.Replace("'", "''") & "'"
            End If

            ' The filtered view is bound only when the query returned rows. Otherwise the empty DT
            ' field is bound, which leaves the repeater with no items.
            If ErxDetailsDT.Rows.Count > 0 Then
                rptErx.DataSource = dataView
                rptErx.DataBind()
            Else
                rptErx.DataSource = DT
                rptErx.DataBind()
            End If

            ' The warning needs both DT and the filtered view to be empty, and the caller must not
            ' be the initial load or the remove action. A plain search that matches nothing
            ' therefore shows "Record not found."
            If DT.Rows.Count <= 0 And dataView.Count <= 0 And from <> "pl" And from <> "CancelDispense" Then
                _genFun.RunScript(Me, "ShowError('Warning', 'Record not found.');", True)
            End If

        Catch ex As Exception
            ' On any failure the exception is logged and the repeater keeps whatever it was bound
            ' to before. No message reaches the user.
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    Protected Sub aspsearchBtn_Click(sender As Object, e As EventArgs) Handles aspsearchBtn.Click
        Try
            Dim fdate As Date
            Dim [cdate] As Date
            ' Both dates are parsed day-first in dd/MM/yyyy form, matching the masked text boxes
            ' and the strings SetLoadData writes into them.
            _genFun.ConvertToDate(txtFromDate.Value, fdate, "dd/MM/yyyy")
            _genFun.ConvertToDate(txtToDate.Value, [cdate], "dd/MM/yyyy")
            bindRpt([cdate], fdate)
            ' GetNewAuthentication() is registered after every search. aspWaitngForAuthBtn_Click
            ' calls this handler, so that script also runs at the end of that action.
            _genFun.RunScript(Me, "GetNewAuthentication();", True)
            _genFun.RunScript(Me, "setPageNation(); setdate(); $('#txterxrefno').focus();  $('.datefortxt').mask('99/99/9999'); ", True)
            _genFun.RunScript(Me, "$('#divPriorRequest').css('display', 'none');", True)
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' The client sends the P.A. request only if the server still shows "Send P.A. Req." for the
    ''' row in hiderxupid. A grid that has gone stale therefore cannot start an action whose status
    ''' has moved on.
    ''' </summary>
    Protected Sub aspsendPABtn_Click(sender As Object, e As EventArgs) Handles aspsendPABtn.Click
        Try
            ' Chkcurstat is queried fresh on each click. Only its first row's CURRENT_STAT is
            ' compared, by exact case-sensitive text.
            Dim statCheckDt As DataTable = _objpharmacy.Chkcurstat(hiderxupid.Value)
            If statCheckDt.Rows.Count > 0 Then
                If statCheckDt.Rows(0)("CURRENT_STAT").ToString = "Send P.A. Req." Then
                    _genFun.RunScript(Me, "sendPA();", True)
                ElseIf statCheckDt.Rows(0)("CURRENT_STAT").ToString = "Cancelled" Then
                    _genFun.RunScript(Me, "ShowError('Warning', 'eRx Request already Cancelled');", True)
                Else
                    _genFun.RunScript(Me, "ShowError('Warning', 'Status changed');", True)
                End If
            Else
                ' A missing row is reported with the same "Status changed" warning as an
                ' unexpected status.
                _genFun.RunScript(Me, "ShowError('Warning', 'Status changed');", True)
            End If

            ' The loading overlay is hidden whatever the outcome. The grid is then rebound with
            ' the current date range so that the displayed statuses match the server.
            _genFun.RunScript(Me, "$('#divLoading').css('display', 'none');", True)
            Dim fdate As Date
            Dim [cdate] As Date
            _genFun.ConvertToDate(txtFromDate.Value, fdate, "dd/MM/yyyy")
            _genFun.ConvertToDate(txtToDate.Value, [cdate], "dd/MM/yyyy")
            bindRpt([cdate], fdate)
            _genFun.RunScript(Me, "setPageNation(); setdate(); $('.datefortxt').mask('99/99/9999');", True)
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Same status gate as the P.A. handler, but downloadERX() runs only while the status is
    ''' exactly "Download eRx".
    ''' </summary>
    Protected Sub aspdownloadERXBtn_Click(sender As Object, e As EventArgs) Handles aspdownloadERXBtn.Click
        Try
            Dim statCheckDt = _objpharmacy.Chkcurstat(hiderxupid.Value)
            If statCheckDt.Rows.Count > 0 Then
                If statCheckDt.Rows(0)("CURRENT_STAT").ToString = "Download eRx" Then
                    _genFun.RunScript(Me, "downloadERX();", True)
                ElseIf statCheckDt.Rows(0)("CURRENT_STAT").ToString = "Cancelled" Then
                    _genFun.RunScript(Me, "ShowError('Warning', 'eRx Request already Cancelled');", True)
                Else
                    _genFun.RunScript(Me, "ShowError('Warning', 'Status changed');", True)
                End If
            Else
                _genFun.RunScript(Me, "ShowError('Warning', 'Status changed');", True)
            End If

            _genFun.RunScript(Me, "$('#divLoading').css('display', 'none');", True)
            Dim fdate As Date
            Dim [cdate] As Date
            _genFun.ConvertToDate(txtFromDate.Value, fdate, "dd/MM/yyyy")
            _genFun.ConvertToDate(txtToDate.Value, [cdate], "dd/MM/yyyy")
            bindRpt([cdate], fdate)
            _genFun.RunScript(Me, "setPageNation(); setdate(); $('.datefortxt').mask('99/99/9999');", True)
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Same gate pattern. updatedispnc() runs only while the status is exactly "Update Dispense".
    ''' </summary>
    Protected Sub aspupadetDispnBtn_Click(sender As Object, e As EventArgs) Handles aspupadetDispnBtn.Click
        Try
            Dim statCheckDt = _objpharmacy.Chkcurstat(hiderxupid.Value)
            If statCheckDt.Rows.Count > 0 Then
                If statCheckDt.Rows(0)("CURRENT_STAT").ToString = "Update Dispense" Then
                    _genFun.RunScript(Me, "updatedispnc();", True)
                ElseIf statCheckDt.Rows(0)("CURRENT_STAT").ToString = "Cancelled" Then
                    _genFun.RunScript(Me, "ShowError('Warning', 'eRx Request already Cancelled');", True)
                Else
                    _genFun.RunScript(Me, "ShowError('Warning', 'Status changed');", True)
                End If
            Else
                _genFun.RunScript(Me, "ShowError('Warning', 'Status changed');", True)
            End If

            _genFun.RunScript(Me, "$('#divLoading').css('display', 'none');", True)
            Dim fdate As Date
            Dim [cdate] As Date
            _genFun.ConvertToDate(txtFromDate.Value, fdate, "dd/MM/yyyy")
            _genFun.ConvertToDate(txtToDate.Value, [cdate], "dd/MM/yyyy")
            bindRpt([cdate], fdate)
            _genFun.RunScript(Me, "setPageNation(); setdate(); $('.datefortxt').mask('99/99/9999');", True)
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Accepts two statuses. "Update Dispense" runs the dispense update and "Waiting for Auth" runs
    ''' GetNewAuthentication(). Cancelled and anything else are warned about.
    ''' </summary>
    Protected Sub aspWaitngForAuthBtn_Click(sender As Object, e As EventArgs) Handles aspWaitngForAuthBtn.Click
        Try
            Dim statCheckDt = _objpharmacy.Chkcurstat(hiderxupid.Value)
            If statCheckDt.Rows.Count > 0 Then
                If statCheckDt.Rows(0)("CURRENT_STAT").ToString = "Update Dispense" Then
                    _genFun.RunScript(Me, "updatedispnc();", True)
                ElseIf statCheckDt.Rows(0)("CURRENT_STAT").ToString = "Waiting for Auth" Then
                    _genFun.RunScript(Me, "GetNewAuthentication();", True)
                ElseIf statCheckDt.Rows(0)("CURRENT_STAT").ToString = "Cancelled" Then
                    _genFun.RunScript(Me, "ShowError('Warning', 'eRx Request already Cancelled');", True)
                Else
                    _genFun.RunScript(Me, "ShowError('Warning', 'Status changed');", True)
                End If
            Else
                _genFun.RunScript(Me, "ShowError('Warning', 'Status changed');", True)
            End If
            ' Rebinding goes through the search handler, which parses the dates, reloads the grid
            ' and registers its own scripts, including GetNewAuthentication(), after the branch
            ' above.
            aspsearchBtn_Click(sender, e)
            _genFun.RunScript(Me, "$('#divLoading').css('display', 'none');", True)
            _genFun.RunScript(Me, "setPageNation(); setdate(); $('.datefortxt').mask('99/99/9999');", True)
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Removal is allowed for every status except Cancelled.
    ''' </summary>
    Protected Sub aspremoveBtn_Click(sender As Object, e As EventArgs) Handles aspremoveBtn.Click
        Try
            Dim statCheckDt = _objpharmacy.Chkcurstat(hiderxupid.Value)
            If statCheckDt.Rows.Count > 0 Then
                If statCheckDt.Rows(0)("CURRENT_STAT").ToString = "Cancelled" Then
                    _genFun.RunScript(Me, "ShowError('Warning', 'eRx Request already Cancelled');", True)
                ElseIf statCheckDt.Rows(0)("CURRENT_STAT").ToString <> "Update Dispense" Then
                    _genFun.RunScript(Me, "removeUpdatedStat();", True)
                ElseIf statCheckDt.Rows(0)("CURRENT_STAT").ToString = "Update Dispense" Then
                    _genFun.RunScript(Me, "removeUpdatedStat();", True)
                Else
                    _genFun.RunScript(Me, "ShowError('Warning', 'Status changed');", True)
                End If
            Else
                _genFun.RunScript(Me, "ShowError('Warning', 'Status changed');", True)
            End If

            Dim fdate As Date
            Dim [cdate] As Date
            _genFun.ConvertToDate(txtFromDate.Value, fdate, "dd/MM/yyyy")
            _genFun.ConvertToDate(txtToDate.Value, [cdate], "dd/MM/yyyy")
            ' The "CancelDispense" tag stops bindRpt from showing "Record not found." after a
            ' removal empties the grid.
            bindRpt([cdate], fdate, "CancelDispense")
            _genFun.RunScript(Me, "setPageNation(); setdate(); $('.datefortxt').mask('99/99/9999');", True)
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' The locals _objpharmacy, DT and _genFun shadow the page fields of the same names, so the
    ''' Finally block disposes only this method's DT. The function returns True on success, and the
    ''' shown callers ignore the result.
    ''' </summary>
    Private Function LoadDiagnosis() As Boolean
        Dim _objpharmacy As New PharmacyBLL
        Dim DT As DataTable
        Dim PTDT As DataTable
        Dim SourcePTdt As DataTable
        Dim DiagnoSlno = 0
        Dim DiagnoID = 0
        Dim PhtmpDT As DataTable
        Dim _genFun As New GenFunction
        DT = New DataTable
        PhtmpDT = New DataTable
        SourcePTdt = New DataTable
        Dim IpDiagCode As String = ""
        Dim IpDiagText As String = ""
        Try
            ' Both panel repeaters are first cleared with empty schemas. If the load below throws,
            ' the panel shows no rows rather than another eRx's data.
            FillRepeater()
            ' This also empties the medicine repeater. Callers bind medicines afterwards with
            ' LoadERXMedicineDetails, so that call must come after this one.
            FillMedicineRepeater()
            Dim PtNo As String
            Dim ItmSlno As String
            Dim procode As String
            Dim gsslno As String
            Dim SlNoType As String = "PH"
            Dim SlNocode As String = ""
            Dim Slno As String = ""
            Dim DoCode As String = Request("DoCode")

            SourcePTdt = _objpharmacy.LoadDiagnosis(hfDignosysDrslno.Value)
            ' A Slno column is appended and numbered 1..n in the order the rows were returned.
            ' Three diagnoses get 1, 2 and 3.
            SourcePTdt.Columns.Add("Slno")
            For Each dr As DataRow In SourcePTdt.Rows
                DiagnoSlno = DiagnoSlno + 1
                dr("Slno") = DiagnoSlno
            Next
            rptDiagnosys.DataSource = SourcePTdt
            rptDiagnosys.DataBind()
            Return True
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            ' The error script is registered through the page's own RunScript without the
            ' document-ready wrapper.
            RunScript("ShowError('Error','Failed to Load Diagnosis.');")
            Return False
        Finally
            DT.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Binds a table with these column names and no rows, which clears rptDiagnosys before real
    ''' data is bound.
    ''' </summary>
    Private Sub FillRepeater(Optional ByVal ReqNo As String = "")

        Try
            Dim objbll As New IPProcRequestBLL()
            Dim DtMast = New DataTable
            DtMast.Columns.Add("SlNo")
            DtMast.Columns.Add("ICD_DESC")
            DtMast.Columns.Add("ICD_CODE")
            DtMast.Columns.Add("ICD_TYPE")
            DtMast.Columns.Add("ItemSlno")
            DtMast.Columns.Add("Saved")
            DtMast.Columns.Add("Removed")
            DtMast.Columns.Add("Edited")
            rptDiagnosys.DataSource = DtMast
            rptDiagnosys.DataBind()
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Clears rptProirRequest the same way by binding a row-less table with the medicine column
    ''' names.
    ''' </summary>
    Private Sub FillMedicineRepeater(Optional ByVal ReqNo As String = "")

        Try
            Dim objbll As New IPProcRequestBLL()
            Dim DtMast = New DataTable
            DtMast.Columns.Add("SlNo")
            DtMast.Columns.Add("ITC_ALIAS")
            DtMast.Columns.Add("itc_desc")
            DtMast.Columns.Add("IT_CODE")
            DtMast.Columns.Add("DR_SLNO")
            DtMast.Columns.Add("DRN_QTY")
            DtMast.Columns.Add("ITN_RATE")
            DtMast.Columns.Add("ptn_disper")
            DtMast.Columns.Add("DOSAGE")
            DtMast.Columns.Add("DURATION")
            DtMast.Columns.Add("days")
            DtMast.Columns.Add("ItemSlno")
            DtMast.Columns.Add("Saved")
            DtMast.Columns.Add("Removed")
            DtMast.Columns.Add("Edited")
            rptProirRequest.DataSource = DtMast
            rptProirRequest.DataBind()
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Loads the prior request panel for the eRx in hfDignosysDrslno. GetAllergyDetails reads
    ''' txtPatNo, which BindERXPatient sets, so the two calls must stay in this order. The final
    ''' script reopens the panel that Page_Load hid.
    ''' </summary>
    Protected Sub btErxEdit_ServerClick(sender As Object, e As EventArgs) Handles btErxEdit.ServerClick
        Try
            LoadDiagnosis()
            BindERXPatient()
            LoadERXMedicineDetails()
            GetAllergyDetails()
            _genFun.RunScript(Me, "$('#divPriorRequest').css('display', 'block');", True)
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Fills the read-only patient header from the first row of LoadERXPatientDetails and clears
    ''' every field when there is no row. The payer is resolved separately below.
    ''' </summary>
    Private Sub BindERXPatient()
        Try
            Dim dt = New DataTable
            Dim objPharmacy As New PharmacyBLL
            dt = objPharmacy.LoadERXPatientDetails(hfDignosysDrslno.Value)
            ' The payer is cleared first and filled only when the whole chain of prior-auth
            ' master, CU_CODE, customer row and CUC_NAME is present and not DBNull. A break
            ' anywhere leaves it blank.
            txtPayer.Value = ""
            If dt.Rows.Count > 0 Then
                txtPatNo.Value = dt.Rows(0).Item("PT_NO").ToString()
                txtPName.Value = dt.Rows(0).Item("PTC_PTNAME").ToString()
                txtMemberID.Value = dt.Rows(0).Item("MEMBERID").ToString()
                txtEmiratesID.Value = dt.Rows(0).Item("EMIRATESID").ToString()
                txtOrderDate.Value = dt.Rows(0).Item("DRD_DATE").ToString()
                txtDoctor.Value = dt.Rows(0).Item("doc_name").ToString()
                lblErxrefNo.InnerText = dt.Rows(0).Item("ERXREFNO").ToString()
            Else
                txtPatNo.Value = ""
                txtPName.Value = ""
                txtMemberID.Value = ""
                txtEmiratesID.Value = ""
                txtOrderDate.Value = ""
                txtDoctor.Value = ""
                lblErxrefNo.InnerText = ""
            End If
            ' This uses the page-level _objpharmacy, not the local objPharmacy created above.
            Dim dtbmc1 = _objpharmacy.GetPriorauthmaster(hfDignosysDrslno.Value)
            If dtbmc1.Rows.Count > 0 Then
                If Not IsDBNull(dtbmc1.Rows(0).Item("CU_CODE")) Then
                    Dim dtcust = _objpharmacy.GetCustomername(dtbmc1.Rows(0).Item("CU_CODE").ToString)
                    If dtcust.Rows.Count > 0 Then
                        If Not IsDBNull(dtcust.Rows(0).Item("CUC_NAME")) Then
                            txtPayer.Value = dtcust.Rows(0).Item("CUC_NAME").ToString
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    Private Sub LoadERXMedicineDetails()
        Try
            Dim dt As New DataTable
            Dim _objpharmacy As New PharmacyBLL
            dt = _objpharmacy.LoadERXMedicineDetails(hfDignosysDrslno.Value)

            If dt.Rows.Count > 0 Then
                rptProirRequest.DataSource = dt
                rptProirRequest.DataBind()
            Else
                ' Binding Nothing produces zero items, so no medicine rows are shown.
                rptProirRequest.DataSource = Nothing
                rptProirRequest.DataBind()
            End If

            ' Focus goes to the first row's quantity box. The cast expects the item template to
            ' hold an HtmlInputText named txtQty.
            If rptProirRequest.Items.Count > 0 Then
                CType(rptProirRequest.Items(0).FindControl("txtQty"), HtmlInputText).Focus()
            End If

        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' The diagnosis list lives only in the rendered repeater items and their hidden flags
    ''' (hidSavd, hidRemovd, hidEditd, hidItemSlno). Each command rebuilds a DataTable from those
    ''' controls and rebinds it. Nothing is written to the database until bterxDiagnosisSave.
    ''' </summary>
    Protected Sub rptDiagnosys_ItemCommand(source As Object, e As System.Web.UI.WebControls.RepeaterCommandEventArgs) Handles rptDiagnosys.ItemCommand
        Try
            Dim DtPrDiag = New DataTable
            Dim PtDiagSlno = 0
            Dim PtDiagID = 0
            Dim _genFun As New GenFunction
            Dim ip_diagslno As Integer
            Dim _IpDiagnosisBLL As New IpDiagnosisBLL
            Dim _DiagnosisBLL As New DiagnosisBLL()
            Dim LevelID As Integer = 0
            Dim Item As String = ""
            Select Case e.CommandName
                Case "AddRow"
                    Dim rp = rptDiagnosys
                    DtPrDiag.Columns.Add("SlNo")
                    DtPrDiag.Columns.Add("ICC_DESC")
                    DtPrDiag.Columns.Add("DIA_CODE")
                    DtPrDiag.Columns.Add("DIA_TYPEDESC")
                    DtPrDiag.Columns.Add("Saved")
                    DtPrDiag.Columns.Add("Removed")
                    DtPrDiag.Columns.Add("Edited")
                    DtPrDiag.Columns.Add("ItemSlno")
                    DtPrDiag.Columns.Add("ProMastSlNo")
                    DtPrDiag.Columns.Add("DR_SLNO")
                    ' The footer is the last child of the repeater's Controls, and its first child
                    ' is the container searched for the entry fields. This assumes the repeater
                    ' has a footer template.
                    Dim footerRow As Control = rptDiagnosys.Controls(rptDiagnosys.Controls.Count - 1).Controls(0)
                    Item = CType(footerRow.FindControl("cmbLevel"), HtmlSelect).Value.ToUpper
                    Dim DRow As DataRow
                    For i As Integer = 0 To rptDiagnosys.Items.Count - 1
                        Dim RowType As String = CType(rp.Items(i).FindControl("lblTypeDesc"), Label).Text.ToUpper
                        ' Only one row per level is allowed except SECONDARY. Adding PRIMARY when
                        ' any item is already PRIMARY warns and exits without rebinding. Items
                        ' hidden because they are flagged removed are still in Items and take part
                        ' in this check.
                        If Item = CType(rp.Items(i).FindControl("lblTypeDesc"), Label).Text.ToUpper And Item <> "SECONDARY" Then
                            _genFun.RunScript(Me, "ShowError('Warning','Primary Diagnosis already Selected.');", False)
                            CType(rp.Items(i).FindControl("lblTypeDesc"), Label).Focus()
                            ' The panel is reopened before the early exit, because Page_Load hid
                            ' it on this request.
                            _genFun.RunScript(Me, "$('#divPriorRequest').css('display', 'block');", True)
                            Exit Sub
                        End If
                        DRow = DtPrDiag.NewRow()
                        PtDiagSlno = PtDiagSlno + 1
                        DRow("SlNo") = PtDiagSlno
                        DRow("ICC_DESC") = CType(rp.Items(i).FindControl("lblDiagDesc"), Label).Text
                        DRow("DIA_CODE") = CType(rp.Items(i).FindControl("lblCode"), Label).Text
                        DRow("DIA_TYPEDESC") = CType(rp.Items(i).FindControl("lblTypeDesc"), Label).Text
                        DRow("Saved") = CType(rp.Items(i).FindControl("hidSavd"), HtmlInputHidden).Value
                        DRow("Removed") = CType(rp.Items(i).FindControl("hidRemovd"), HtmlInputHidden).Value
                        DRow("Edited") = CType(rp.Items(i).FindControl("hidEditd"), HtmlInputHidden).Value
                        DRow("ItemSlno") = CType(rp.Items(i).FindControl("hidItemSlno"), HtmlInputHidden).Value
                        DRow("ProMastSlNo") = CType(rp.Items(i).FindControl("hidProMastSlNo"), HtmlInputHidden).Value
                        DRow("DR_SLNO") = CType(rp.Items(i).FindControl("hfdrslno"), HtmlInputHidden).Value
                        ' ip_diagslno ends up as the last item's ItemSlno, and a new row takes
                        ' that value plus one. With items 1, 2 and 5, the new row gets 6.
                        ip_diagslno = DRow("ItemSlno")
                        DtPrDiag.Rows.Add(DRow)
                    Next

                    Dim Footer = rptDiagnosys.Controls(rptDiagnosys.Controls.Count - 1).Controls(0)
                    ' Edit mode is detected when the footer's SlNo label matches an existing SlNo,
                    ' which EditRow put there. The row found by the footer's hidden ItemSlno is
                    ' then flagged Edited and overwritten by the footer values below. LevelID=1
                    ' stops a second copy from being added.
                    If DtPrDiag.Select("SlNo='" & DirectCast(Footer.FindControl("txtFooterSlno"), Label).Text & "'").Count() <> 0 Then
                        DRow = DtPrDiag.Select("ItemSlno='" & DirectCast(Footer.FindControl("hidFootItemSlno"), HtmlInputHidden).Value & "'").FirstOrDefault()
                        DRow("Edited") = 1
                        LevelID = 1
                    ElseIf DtPrDiag.Select("ICC_DESC='" & DirectCast(Footer.FindControl("txtDiagnosis"), HtmlInputText).Value.Replace("'", "''") & "' and Removed='0'").Count = 0 Then
                        DRow = DtPrDiag.NewRow()
                        PtDiagSlno = PtDiagSlno + 1
                        DRow("SlNo") = PtDiagSlno
                        DRow("Saved") = 0
                        DRow("Removed") = 0
                        DRow("Edited") = 0
                        DRow("ItemSlno") = ip_diagslno + 1
                    Else
                        _genFun.RunScript(Me, "ShowError('Warning','Procedure Already added');", False)
                        CType(Footer.FindControl("txtDiagnosis"), HtmlInputText).Focus()
                        Exit Sub
                    End If
                    ' Stored values come from the footer's hidden description, the code input and
                    ' the upper-cased level. This applies to both the edited row and the new row.
                    DRow("ICC_DESC") = DirectCast(Footer.FindControl("hidFootDiagnosis"), HtmlInputHidden).Value
                    DRow("DIA_CODE") = DirectCast(Footer.FindControl("cmbType"), HtmlInputText).Value
                    DRow("DIA_TYPEDESC") = CType(Footer.FindControl("cmbLevel"), HtmlSelect).Value.ToUpper
                    If LevelID <> 1 Then
                        DtPrDiag.Rows.Add(DRow)
                    End If

                    ' AcceptChanges marks all rows unchanged before binding. The repeater is then
                    ' rebuilt from the table and focus returns to the footer's diagnosis box.
                    DtPrDiag.AcceptChanges()
                    rptDiagnosys.DataSource = DtPrDiag
                    rptDiagnosys.DataBind()
                    rptDiagnosys.Controls(rptDiagnosys.Controls.Count - 1).Controls(0).FindControl("txtDiagnosis").Focus()
                    If PtDiagID >= 1 Then
                        CType(rptDiagnosys.Controls(rptDiagnosys.Controls.Count - 1).Controls(0).FindControl("cmbLevel"), HtmlSelect).SelectedIndex = 1
                    End If

                ' Copies the clicked item, matched by CommandArgument against hidItemSlno, into
                ' the footer fields, including its SlNo. The next AddRow then treats the footer as
                ' an edit. The repeater is not rebound here.
                Case "EditRow"
                    Dim rp = rptDiagnosys
                    DtPrDiag.Clear()
                    Dim i As Integer = 0
                    Dim j As Integer = 0
                    For i = 0 To rptDiagnosys.Items.Count - 1
                        If e.CommandArgument = CType(rp.Items(i).FindControl("hidItemSlno"), HtmlInputHidden).Value Then
                            Dim footerRow As Control = rptDiagnosys.Controls(rptDiagnosys.Controls.Count - 1).Controls(0)
                            CType(footerRow.FindControl("txtFooterSlno"), Label).Text = CType(rptDiagnosys.Items(i).FindControl("hfslno"), HtmlInputHidden).Value
                            CType(footerRow.FindControl("txtDiagnosis"), HtmlInputText).Value = CType(rptDiagnosys.Items(i).FindControl("lblDiagDesc"), Label).Text
                            CType(footerRow.FindControl("hidFootDiagnosis"), HtmlInputHidden).Value = CType(rptDiagnosys.Items(i).FindControl("lblDiagDesc"), Label).Text
                            CType(footerRow.FindControl("cmbType"), HtmlInputText).Value = CType(rptDiagnosys.Items(i).FindControl("lblCode"), Label).Text
                            CType(footerRow.FindControl("hidfootType"), HtmlInputHidden).Value = CType(rptDiagnosys.Items(i).FindControl("lblCode"), Label).Text
                            CType(footerRow.FindControl("cmbLevel"), HtmlSelect).Value = CType(rptDiagnosys.Items(i).FindControl("lblTypeDesc"), Label).Text
                            CType(footerRow.FindControl("hfFootDrslno"), HtmlInputHidden).Value = CType(rptDiagnosys.Items(i).FindControl("hfdrslno"), HtmlInputHidden).Value
                            CType(footerRow.FindControl("hidFootItemSlno"), HtmlInputHidden).Value = CType(rptDiagnosys.Items(i).FindControl("hidItemSlno"), HtmlInputHidden).Value
                        Else
                            j = 0
                            j = e.Item.ItemIndex
                        End If
                    Next
                ' Rebuilds the list without the clicked item. If the clicked item was already
                ' saved (hidSavd = 1), it is kept with Removed = 1 so the save can report it;
                ' ItemDataBound then hides it. Unsaved items are simply dropped.
                Case "DeleteRow"
                    Dim rp = rptDiagnosys
                    Dim saved As String = ""
                    Dim itslno As String = ""
                    DtPrDiag.Columns.Add("SlNo")
                    DtPrDiag.Columns.Add("ICC_DESC")
                    DtPrDiag.Columns.Add("DIA_CODE")
                    DtPrDiag.Columns.Add("DIA_TYPEDESC")
                    DtPrDiag.Columns.Add("Saved")
                    DtPrDiag.Columns.Add("Removed")
                    DtPrDiag.Columns.Add("Edited")
                    DtPrDiag.Columns.Add("ItemSlno")
                    DtPrDiag.Columns.Add("ProMastSlNo")
                    DtPrDiag.Columns.Add("DR_SLNO")
                    Dim i As Integer = 0
                    For i = 0 To rptDiagnosys.Items.Count - 1
                        If e.CommandArgument <> CType(rp.Items(i).FindControl("hidItemSlno"), HtmlInputHidden).Value Or CType(rp.Items(i).FindControl("hidSavd"), HtmlInputHidden).Value = 1 Then
                            Dim DRow As DataRow
                            DRow = DtPrDiag.NewRow()
                            ' SlNo is renumbered from 1 for the rows kept. With rows 1, 2 and 3,
                            ' deleting unsaved row 2 leaves rows numbered 1 and 2.
                            PtDiagSlno = PtDiagSlno + 1
                            DRow("SlNo") = PtDiagSlno
                            DRow("ICC_DESC") = CType(rp.Items(i).FindControl("lblDiagDesc"), Label).Text
                            DRow("DIA_CODE") = CType(rp.Items(i).FindControl("lblCode"), Label).Text
                            DRow("DIA_TYPEDESC") = CType(rp.Items(i).FindControl("lblTypeDesc"), Label).Text
                            DRow("Saved") = CType(rp.Items(i).FindControl("hidSavd"), HtmlInputHidden).Value
                            DRow("Edited") = CType(rp.Items(i).FindControl("hidEditd"), HtmlInputHidden).Value
                            itslno = CType(rp.Items(i).FindControl("hidItemSlno"), HtmlInputHidden).Value
                            saved = CType(rp.Items(i).FindControl("hidSavd"), HtmlInputHidden).Value
                            ' Only the clicked, saved item has its Removed flag forced to 1. Every
                            ' other kept item carries its existing hidRemovd value forward.
                            If e.CommandArgument = CType(rp.Items(i).FindControl("hidItemSlno"), HtmlInputHidden).Value And CType(rp.Items(i).FindControl("hidSavd"), HtmlInputHidden).Value = 1 Then
                                DRow("Removed") = 1
                            Else
                                DRow("Removed") = CType(rp.Items(i).FindControl("hidRemovd"), HtmlInputHidden).Value
                            End If

                            DRow("ProMastSlNo") = CType(rp.Items(i).FindControl("hidProMastSlNo"), HtmlInputHidden).Value
                            DRow("ItemSlno") = CType(rp.Items(i).FindControl("hidItemSlno"), HtmlInputHidden).Value
                            DRow("DR_SLNO") = CType(rp.Items(i).FindControl("hfdrslno"), HtmlInputHidden).Value
                            ip_diagslno = DRow("ItemSlno")
                            DtPrDiag.Rows.Add(DRow)
                        End If
                    Next
                    DtPrDiag.AcceptChanges()
                    rptDiagnosys.DataSource = DtPrDiag
                    rptDiagnosys.DataBind()
                    If PtDiagID >= 1 Then
                        CType(rptDiagnosys.Controls(rptDiagnosys.Controls.Count - 1).Controls(0).FindControl("cmbLevel"), HtmlSelect).SelectedIndex = 1
                    End If
                    rptDiagnosys.Controls(rptDiagnosys.Controls.Count - 1).Controls(0).FindControl("txtDiagnosis").Focus()
                ' Empties every footer field, including the SlNo label. This ends edit mode, so
                ' the next AddRow adds a new row.
                Case "ClearTxt"
                    Dim footerRow As Control = rptDiagnosys.Controls(rptDiagnosys.Controls.Count - 1).Controls(0)
                    CType(footerRow.FindControl("txtFooterSlno"), Label).Text = ""
                    CType(footerRow.FindControl("txtDiagnosis"), HtmlInputText).Value = ""
                    CType(footerRow.FindControl("hidFootDiagnosis"), HtmlInputHidden).Value = ""
                    CType(footerRow.FindControl("cmbType"), HtmlInputText).Value = ""
                    CType(footerRow.FindControl("hidfootType"), HtmlInputHidden).Value = ""
                    CType(footerRow.FindControl("cmbLevel"), HtmlSelect).Value = ""
                    CType(footerRow.FindControl("hfFootDrslno"), HtmlInputHidden).Value = ""
                    CType(footerRow.FindControl("hidFootItemSlno"), HtmlInputHidden).Value = ""
            End Select
            ' Every command keeps the panel open, because Page_Load hid it earlier in the same
            ' request.
            _genFun.RunScript(Me, "$('#divPriorRequest').css('display', 'block');", True)
        Catch ex As Exception
            ' A failed command shows a generic error and is not logged.
            Dim _genFunErEx As New GenFunction
            RunScript("ShowError('Error','Failed to Add/Remove Diagnosis.');")
        End Try
    End Sub
    ''' <summary>
    ''' Items flagged removed are hidden but stay in the Items collection. The save loop and the
    ''' command loops still read them and can pass them on as removed.
    ''' </summary>
    Protected Sub rptDiagnosys_ItemDataBound(sender As Object, e As System.Web.UI.WebControls.RepeaterItemEventArgs) Handles rptDiagnosys.ItemDataBound
        If e.Item.ItemType = ListItemType.AlternatingItem Or e.Item.ItemType = ListItemType.Item Then
            If CType(e.Item.FindControl("hidRemovd"), HtmlInputHidden).Value = 1 Then
                e.Item.Visible = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Validates the panel and then saves both repeaters in one call. Checks run in this order:
    ''' every diagnosis needs a code, at least one diagnosis must be PRIMARY, and each medicine row
    ''' needs a quantity, a positive rate, a medicine and a day count. The first failure warns and
    ''' stops the save.
    ''' </summary>
    Protected Sub bterxDiagnosisSave_ServerClick(sender As Object, e As EventArgs) Handles bterxDiagnosisSave.ServerClick
        Try
            Dim dt As New DataTable
            Dim _objpharmacy As New PharmacyBLL
            Dim ApprWithoutstk As String = ""
            Dim Result As Boolean
            Dim i, j As Integer
            Dim diaslno As String
            Dim rateslno As String
            Dim rat As String
            Dim Qty As String
            Dim Disper As String
            Dim Days As String
            Dim Meds As String
            Dim ICD_Code As String
            Dim lstErx As New List(Of ERXDTO)
            Dim lstErxM As New List(Of ERXDTO)

            dt = _objpharmacy.GetParamDetails(Session("HoCode").ToString, Session("PHCode").ToString)
            If dt.Rows.Count > 0 Then
                ApprWithoutstk = dt.Rows(0).Item("PHC_PRIORAPPR_WITHOUTSTOCK").ToString
            End If

            Dim ispri As Boolean = False
            For i = 0 To rptDiagnosys.Items.Count - 1
                ' The match is exact against upper-case "PRIMARY". AddRow stores levels
                ' upper-cased, so rows added through the footer match.
                If CType(rptDiagnosys.Items(i).FindControl("lblTypeDesc"), Label).Text = "PRIMARY" Then
                    ispri = True
                End If

                rateslno = CType(rptDiagnosys.Items(i).FindControl("hfdrslno"), HtmlInputHidden).Value
                ICD_Code = CType(rptDiagnosys.Items(i).FindControl("lblCode"), Label).Text.Trim
                If ICD_Code = "" Then
                    _genFun.RunScript(Me, "ShowError('Warning','Diagnosis Not Selected');", False)
                    rptDiagnosys.Focus()
                    Exit Sub
                End If
            Next
            If ispri = False Then
                _genFun.RunScript(Me, "ShowError('Warning','Primary Diagnosis Not Selected');", False)
                rptDiagnosys.Focus()
                Exit Sub
            End If
            Dim ttpp As Integer = 0
            For j = 0 To rptProirRequest.Items.Count - 1

                Qty = CType(rptProirRequest.Items(j).FindControl("txtQty"), HtmlInputText).Value
                ' Only the exact texts "0" and empty are rejected at this point.
                If Qty = "0" Or Qty = "" Then
                    _genFun.RunScript(Me, "ShowError('Warning','Quantity not entered');", False)
                    CType(rptProirRequest.Items(j).FindControl("txtQty"), HtmlInputText).Focus()
                    Exit Sub
                End If

                rat = CType(rptProirRequest.Items(j).FindControl("txtRate"), HtmlInputText).Value
                If rat = "" Then
                    ' A blank rate becomes 0 so that the comparison below rejects it with the
                    ' M.R.P warning.
                    rat = 0
                End If
                ' These string comparisons convert to numbers. Non-numeric quantity or rate text
                ' throws, which is logged and shown as "Failed to update Data." A negative
                ' quantity skips the rate, medicine and day checks.
                If Qty > 0 Then
                    If rat <= 0 Then
                        _genFun.RunScript(Me, "ShowError('Warning','M.R.P should be greater than Zero,Please Check Purchase');", False)
                        rptDiagnosys.Focus()
                        Exit Sub
                    End If
                    Meds = CType(rptProirRequest.Items(j).FindControl("txtMedicine"), TextBox).Text
                    If Meds = "" Then
                        _genFun.RunScript(Me, "ShowError('Warning','Medicine not Selected');", False)
                        Exit Sub
                    End If
                    Days = CType(rptProirRequest.Items(j).FindControl("txtDays"), TextBox).Text
                    If Days = "" Or Days = "0" Then
                        _genFun.RunScript(Me, "ShowError('Warning','Days not Specified');", False)
                        Exit Sub
                    End If
                End If
            Next

            Dim ErxPtDiagdt = New DataTable
            ' The stored diagnoses are reloaded so that each displayed row can be paired with the
            ' code and type it originally had.
            ErxPtDiagdt = _objpharmacy.LoadDiagnosis(hfDignosysDrslno.Value)

            For v = 0 To rptDiagnosys.Items.Count - 1

                Dim lobj As New ERXDTO
                Dim lobj1 As New ERXDTO
                Dim olddiagcode As String = CType(rptDiagnosys.Items(v).FindControl("hforgdrslno"), HtmlInputHidden).Value.Trim
                Dim olddiacode As String = CType(rptDiagnosys.Items(v).FindControl("lblCode"), Label).Text.Trim
                Dim olddiatype As String = CType(rptDiagnosys.Items(v).FindControl("lblTypeDesc"), Label).Text.Trim

                If ErxPtDiagdt.Rows.Count > 0 Then
                    For k = 0 To ErxPtDiagdt.Rows.Count - 1
                        ' Every stored row is scanned and later matches overwrite earlier ones. A
                        ' matching code and type sets both originals, a matching type alone sets
                        ' only the original code, and a matching code alone sets only the original
                        ' type. For example, displayed X02 PRIMARY against stored X01 PRIMARY
                        ' gives ORG_DIA_CODE X01, and the type is left unset.
                        If ErxPtDiagdt.Rows(k).Item("DIA_CODE").ToString.Trim = CType(rptDiagnosys.Items(v).FindControl("lblCode"), Label).Text.Trim And ErxPtDiagdt.Rows(k).Item("DIA_TYPEDESC").ToString.Trim = CType(rptDiagnosys.Items(v).FindControl("lblTypeDesc"), Label).Text.Trim Then
                            lobj.ORG_DIA_CODE = ErxPtDiagdt.Rows(k).Item("DIA_CODE").ToString.Trim
                            lobj.ORG_DIA_TYPE = ErxPtDiagdt.Rows(k).Item("DIA_TYPEDESC").ToString.Trim
                        ElseIf ErxPtDiagdt.Rows(k).Item("DIA_TYPEDESC").ToString.Trim = CType(rptDiagnosys.Items(v).FindControl("lblTypeDesc"), Label).Text.Trim Then
                            lobj.ORG_DIA_CODE = ErxPtDiagdt.Rows(k).Item("DIA_CODE").ToString.Trim
                        ElseIf ErxPtDiagdt.Rows(k).Item("DIA_CODE").ToString.Trim = CType(rptDiagnosys.Items(v).FindControl("lblCode"), Label).Text.Trim Then
                            lobj.ORG_DIA_TYPE = ErxPtDiagdt.Rows(k).Item("DIA_TYPEDESC").ToString.Trim
                        End If
                    Next
                End If
                lobj.drslno = hfDignosysDrslno.Value
                lobj.DIA_CODE = CType(rptDiagnosys.Items(v).FindControl("lblCode"), Label).Text.Trim
                lobj.DIA_TYPE = CType(rptDiagnosys.Items(v).FindControl("lblTypeDesc"), Label).Text.Trim
                lobj.ORG_DR_SLNO = CType(rptDiagnosys.Items(v).FindControl("hforgdrslno"), HtmlInputHidden).Value.Trim
                ' Levels are sent as codes: "PRIMARY" becomes "1" and any other text becomes "2".
                ' An unset original type likewise ends up as "2".
                If lobj.DIA_TYPE = "PRIMARY" Then
                    lobj.DIA_TYPE = "1"
                Else
                    lobj.DIA_TYPE = "2"
                End If
                If lobj.ORG_DIA_TYPE = "PRIMARY" Then
                    lobj.ORG_DIA_TYPE = "1"
                Else
                    lobj.ORG_DIA_TYPE = "2"
                End If
                ' For rows flagged edited, the originals are replaced with this item's own code,
                ' level and hforgdrslno, then mapped to "1" or "2" again.
                lobj.IsEdited = IIf(CType(rptDiagnosys.Items(v).FindControl("hidEditd"), HtmlInputHidden).Value = 1, True, False)
                If lobj.IsEdited = True Then
                    lobj.ORG_DIA_CODE = olddiacode
                    lobj.ORG_DIA_TYPE = olddiatype
                    lobj.ORG_DR_SLNO = olddiagcode
                    If lobj.ORG_DIA_TYPE = "PRIMARY" Then
                        lobj.ORG_DIA_TYPE = "1"
                    Else
                        lobj.ORG_DIA_TYPE = "2"
                    End If
                End If
                lobj.IsRemoved = IIf(CType(rptDiagnosys.Items(v).FindControl("hidRemovd"), HtmlInputHidden).Value = 1, True, False)
                ' IsSaved is True when hidSavd is 0. It is therefore set for rows not yet stored
                ' and cleared for rows loaded from the database.
                lobj.IsSaved = IIf(CType(rptDiagnosys.Items(v).FindControl("hidSavd"), HtmlInputHidden).Value = 0, True, False)
                lstErx.Add(lobj)

            Next

            For v = 0 To rptProirRequest.Items.Count - 1

                Dim lobjmed As New ERXDTO

                ' Each medicine row becomes one DTO. duration is read from txtDosage and dosage
                ' from txtFrequency. The original quantity travels alongside the edited quantity.
                lobjmed.drslno = CType(rptProirRequest.Items(v).FindControl("hfdrslno"), HtmlInputHidden).Value
                lobjmed.itCode = CType(rptProirRequest.Items(v).FindControl("hfItCode"), HtmlInputHidden).Value
                lobjmed.preitCode = CType(rptProirRequest.Items(v).FindControl("hfpreitcode"), HtmlInputHidden).Value
                lobjmed.ActCode = CType(rptProirRequest.Items(v).FindControl("hidactCode"), HtmlInputHidden).Value
                lobjmed.drnQty = CType(rptProirRequest.Items(v).FindControl("txtQty"), HtmlInputText).Value
                lobjmed.drnOriginalQty = CType(rptProirRequest.Items(v).FindControl("hfOriginalQty"), HtmlInputHidden).Value
                lobjmed.itnRate = CType(rptProirRequest.Items(v).FindControl("txtRate"), HtmlInputText).Value
                lobjmed.disPerc = CType(rptProirRequest.Items(v).FindControl("txtDiscPerc"), TextBox).Text
                lobjmed.duration = CType(rptProirRequest.Items(v).FindControl("txtDosage"), TextBox).Text
                lobjmed.dosage = CType(rptProirRequest.Items(v).FindControl("txtFrequency"), TextBox).Text
                lobjmed.days = CType(rptProirRequest.Items(v).FindControl("txtDays"), TextBox).Text

                lstErxM.Add(lobjmed)

            Next

            ' Diagnosis and medicine lists go to the data layer together, and only the returned
            ' Boolean decides the success or error message.
            Result = _objpharmacy.UpdateERXMedicineDetails(lstErx, lstErxM)

            If Result = True Then
                _genFun.RunScript(Me, "ShowError('Success', 'Data updated Successfully.');", True)
            Else
                _genFun.RunScript(Me, "ShowError('Error', 'Failed to update Data.');", True)
            End If
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            RunScript("ShowError('Error','Failed to update Data.');")
        End Try
    End Sub

    ''' <summary>
    ''' Same fresh-status gate as the other actions: billNow() runs only while the status is exactly
    ''' "Bill Now". The grid is not rebound here.
    ''' </summary>
    Protected Sub btnStatusCheck_ServerClick(sender As Object, e As EventArgs) Handles btnStatusCheck.ServerClick
        Try
            Dim statCheckDt = _objpharmacy.Chkcurstat(hiderxupid.Value)
            If statCheckDt.Rows.Count > 0 Then
                If statCheckDt.Rows(0)("CURRENT_STAT").ToString = "Bill Now" Then
                    _genFun.RunScript(Me, "billNow();", True)
                ElseIf statCheckDt.Rows(0)("CURRENT_STAT").ToString = "Cancelled" Then
                    _genFun.RunScript(Me, "ShowError('Warning', 'eRx Request already Cancelled');", True)
                Else
                    _genFun.RunScript(Me, "ShowError('Warning', 'Status changed');", True)
                End If
            Else
                _genFun.RunScript(Me, "ShowError('Warning', 'Status changed');", True)
            End If

            _genFun.RunScript(Me, "$('#divLoading').css('display', 'none');", True)
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' When addScriptTag is True the script is wrapped in a jQuery document-ready handler.
    ''' Registering through ScriptManager makes the script run after partial postbacks from the
    ''' update panels as well as full posts.
    ''' </summary>
    Private Sub RunScript(ByVal Script As String, Optional ByVal addScriptTag As Boolean = False)
        Try
            If addScriptTag Then
                Script = "$(document).ready(function() {   " & Script & "});"
            End If
            ' Each block needs its own key, or a later registration with the same key in the same
            ' request is dropped. The key joins a second-resolution timestamp with a Rnd value, so
            ' two calls in the same second still differ.
            ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), System.DateTime.Now.ToString("yyyyMMddHHmmss") & CStr(Rnd(1500)), Script, True)
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Page method called from client script. Being Shared, it has no access to controls or page
    ''' fields and works only from paramData. paramData must contain a "drslno" key.
    ''' </summary>
    <WebMethod()> _
    Public Shared Function RateUpdation(ByVal paramData As Dictionary(Of String, String)) As Dictionary(Of String, String)
        Dim _objpharmacy As New PharmacyBLL
        Dim _dicResult As New Dictionary(Of String, String)
        ' Success is "True" only when drslno is given and CheckRateUpdationStatus returns a count
        ' above zero. In that case the drslno and count are echoed back. An empty drslno returns
        ' "undefined".
        If paramData("drslno") <> "" Then
            Dim gscount = _objpharmacy.CheckRateUpdationStatus(paramData("drslno"))
            If gscount > 0 Then
                _dicResult.Add("success", "True")
                _dicResult.Add("gsdrslno", paramData("drslno"))
                _dicResult.Add("count", gscount)
            Else
                _dicResult.Add("success", "False")
            End If
        Else
            _dicResult.Add("success", "undefined")
        End If
        Return _dicResult
    End Function
    ''' <summary>
    ''' Looks up the eRx by reference and patient number. It returns the first row's bmc_slno and
    ''' success "True" only when that row's bdnqty is zero or less. For example, bdnqty "0" gives
    ''' True and "2" gives False. No reference or no row gives False.
    ''' </summary>
    <WebMethod()> _
    Public Shared Function CheckErxMedicineReturnStatus(ByVal paramData As Dictionary(Of String, String)) As Dictionary(Of String, String)
        Dim _objpharmacy As New PharmacyBLL
        Dim _dicResult As New Dictionary(Of String, String)
        Dim dtresult As New DataTable
        Dim bdnqty As String = "0"
        If paramData("erxrefno") <> "" Then
            dtresult = _objpharmacy.CheckErxMedicineReturnStatus(paramData("erxrefno"), paramData("ptno"))
            If dtresult.Rows.Count > 0 Then
                bdnqty = dtresult.Rows(0)("bdnqty").ToString
                _dicResult.Add("bmcslno", dtresult.Rows(0)("bmc_slno").ToString)
                If Convert.ToDouble(bdnqty) <= 0 Then
                    _dicResult.Add("success", "True")
                Else
                    _dicResult.Add("success", "False")
                End If
            Else
                _dicResult.Add("success", "False")
            End If
        Else
            _dicResult.Add("success", "False")
        End If

        Return _dicResult
    End Function
    ''' <summary>
    ''' Binds a row-less table with the cancel-grid column names to clear rptDispenseCancel.
    ''' </summary>
    Private Sub FillERXCancelRepeater(Optional ByVal ReqNo As String = "")

        Try
            Dim objbll As New IPProcRequestBLL()
            Dim DtErxcancelDispense As New DataTable
            DtErxcancelDispense.Columns.Add("SlNo")
            DtErxcancelDispense.Columns.Add("BMD_DATE")
            DtErxcancelDispense.Columns.Add("BM_NO")
            DtErxcancelDispense.Columns.Add("PT_NO")
            DtErxcancelDispense.Columns.Add("PTC_NAME")
            DtErxcancelDispense.Columns.Add("ERXREFNO")
            DtErxcancelDispense.Columns.Add("NET_AMT")
            rptDispenseCancel.DataSource = DtErxcancelDispense
            rptDispenseCancel.DataBind()
            If rptDispenseCancel.Items.Count > 0 Then
                _genFun.RunScript(Me, "$('#divInner').css('display', 'block');", True)
            End If
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Looks up dispense details by the trimmed reference number and binds them to the cancel grid.
    ''' The first row's keys are copied into the hidden fields used by later actions.
    ''' </summary>
    Protected Sub btnERXCancelDispense_ServerClick(sender As Object, e As EventArgs) Handles btnERXCancelDispense.ServerClick

        Try
            Dim _objpharmacy As New PharmacyBLL
            Dim dt = New DataTable
            dt = _objpharmacy.GetERXDispenseDetails(txtErxRefNoCancel.Value.Trim)
            If dt.Rows.Count > 0 Then
                ' Each key is copied only when it is not DBNull. A null leaves the hidden field
                ' holding whatever value it had before.
                If Not IsDBNull(dt.Rows(0).Item("pt_no")) Then
                    hfptno.Value = dt.Rows(0).Item("pt_no")
                End If
                If Not IsDBNull(dt.Rows(0).Item("ERXUPID")) Then
                    hiderxupid.Value = dt.Rows(0).Item("ERXUPID")
                End If
                If Not IsDBNull(dt.Rows(0).Item("erxrefno")) Then
                    hidrefno.Value = dt.Rows(0).Item("erxrefno")
                End If
                If Not IsDBNull(dt.Rows(0).Item("drslno")) Then
                    hiddrslno.Value = dt.Rows(0).Item("drslno")
                End If

                rptDispenseCancel.DataSource = dt
                rptDispenseCancel.DataBind()
            Else
                rptDispenseCancel.DataSource = Nothing
                rptDispenseCancel.DataBind()
            End If
            _genFun.RunScript(Me, "$('#divCancelDispense').css('display', 'block');", True)
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Returns success "False" when either the billed count or the credit-billed count for the
    ''' reference is above zero, or when no reference is given. Otherwise the value is lower-case
    ''' "true", so client code must compare accordingly.
    ''' </summary>
    <WebMethod()> _
    Public Shared Function CheckErxUpdateStatus(ByVal paramData As Dictionary(Of String, String)) As Dictionary(Of String, String)
        Dim _objpharmacy As New PharmacyBLL
        Dim _dicResult As New Dictionary(Of String, String)
        Dim billedcount As String = "0"
        Dim crbillcount As String = "0"
        Dim cnt As String = "0"
        If paramData("erxrefno") <> "" Then
            billedcount = _objpharmacy.CheckerxBilledCount(paramData("erxrefno"))
            crbillcount = _objpharmacy.CheckerxCreditBilledCount(paramData("erxrefno"))
            If Convert.ToDouble(billedcount) > 0 Or Convert.ToDouble(crbillcount) > 0 Then
                _dicResult.Add("success", "False")
            Else
                _dicResult.Add("success", "true")
            End If

        Else
            _dicResult.Add("success", "False")
        End If
        Return _dicResult
    End Function

    ''' <summary>
    ''' Updates the dispense status for the reference in hidrefno, which
    ''' btnERXCancelDispense_ServerClick fills from the looked-up row.
    ''' </summary>
    Protected Sub btnUpdateDispense_ServerClick(sender As Object, e As EventArgs) Handles btnUpdateDispense.ServerClick
        Try
            Dim _objpharmacy As New PharmacyBLL
            Dim Result As Boolean = _objpharmacy.UpdateDispenseStatus(hidrefno.Value)
            If Result = True Then
            End If
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Clears the cancel grid and keeps the cancel panel open.
    ''' </summary>
    Protected Sub btbindgrid_ServerClick(sender As Object, e As EventArgs) Handles btbindgrid.ServerClick
        Try

            rptDispenseCancel.DataSource = Nothing
            rptDispenseCancel.DataBind()
            _genFun.RunScript(Me, "$('#divCancelDispense').css('display', 'block');", True)
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Rebinds the main grid from the current date boxes and reloads the diagnosis, patient and
    ''' medicine sections for hfDignosysDrslno, then reopens the panel. Allergies are not reloaded
    ''' here.
    ''' </summary>
    Protected Sub btnRefreshDownload_Click(sender As Object, e As EventArgs) Handles btnRefreshDownload.Click
        Try

            Dim fdate As Date
            Dim [cdate] As Date
            _genFun.ConvertToDate(txtFromDate.Value, fdate, "dd/MM/yyyy")
            _genFun.ConvertToDate(txtToDate.Value, [cdate], "dd/MM/yyyy")
            bindRpt([cdate], fdate)
            LoadDiagnosis()
            BindERXPatient()
            LoadERXMedicineDetails()
            _genFun.RunScript(Me, "setPageNation(); setdate(); $('#txterxrefno').focus();  $('.datefortxt').mask('99/99/9999'); ", True)
            _genFun.RunScript(Me, "$('#divPriorRequest').css('display', 'block');", True)
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Loads allergy medicines for the patient number in txtPatNo. The allergy label is shown only
    ''' when at least one row comes back.
    ''' </summary>
    Private Sub GetAllergyDetails()
        Try
            Dim _dt As New DataTable
            Dim _objpharmacy As New PharmacyBLL
            ' txtPatNo is filled by BindERXPatient, so on an edit this method must run after it.
            _dt = _objpharmacy.GetAllergeticMedicineDetails(txtPatNo.Value.Trim)
            If _dt.Rows.Count > 0 Then
                rptAllergicMed.DataSource = _dt
                rptAllergicMed.DataBind()
                lblAllergyMedicine.Visible = True
            Else
                rptAllergicMed.DataSource = Nothing
                rptAllergicMed.DataBind()
                lblAllergyMedicine.Visible = False
            End If
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    Protected Sub btAllergicMed_ServerClick(sender As Object, e As EventArgs) Handles btAllergicMed.ServerClick
        Try
            GetAllergyDetails()
            ' The allergy popup script runs only when there are allergy rows to show.
            If rptAllergicMed.Items.Count > 0 Then
                RunScript("AllergicMedicine();")
                _genFun.RunScript(Me, "setPageNation(); setdate(); $('#txterxrefno').focus();  $('.datefortxt').mask('99/99/9999'); ", True)
            End If
            _genFun.RunScript(Me, "$('#divPriorRequest').css('display', 'block');", True)
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Clearing resets all filters and the default date range through the same path as the first
    ''' page load.
    ''' </summary>
    Protected Sub btnClear_ServerClick(sender As Object, e As EventArgs) Handles btnClear.ServerClick
        Try
            SetLoadData()
            txterxrefno.Focus()
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Resets the filters, fills the insurance list and sets the default date range, then loads the
    ''' grid. The to-date is the pharmacy working date for the session counter.
    ''' </summary>
    Public Sub SetLoadData()
        Try
            cmbStatus.Value = ""
            cmbInsurance.Value = ""
            txterxrefno.Value = ""
            txtmemid.Value = ""
            txtPatientName.Value = ""
            txtPatientNo.Value = ""

            PhdateDT = _objpharmacy.GetphDate(Session("PHCounter").ToString)
            If PhdateDT.Rows.Count > 0 Then
                ' A DBNull working date falls back to the current date and time, while no row at
                ' all falls back to today's date.
                If Not IsDBNull(PhdateDT.Rows(0).Item("PHD_WDATE")) Then
                    Crdate = PhdateDT.Rows(0).Item("PHD_WDATE")
                Else
                    Crdate = DateTime.Now
                End If
            Else
                Crdate = DateTime.Today
            End If

            PhInsurDT = _objpharmacy.GetphInsurance()
            If PhInsurDT.Rows.Count > 0 Then
                cmbInsurance.DataSource = PhInsurDT
                cmbInsurance.DataTextField = PhInsurDT.Columns("INC_DESC").ToString
                cmbInsurance.DataValueField = PhInsurDT.Columns("IN_CODE").ToString
                cmbInsurance.DataBind()
                ' An empty item is appended at the end and selected, so the default choice applies
                ' no insurance filter.
                cmbInsurance.Items.Add("")
                cmbInsurance.Value = ""
            End If

            Dim [cdate] As String = _genFun.GetDateString(Crdate, "dd/MM/yyyy")
            ' The from-date is five days before the server clock, not before the working date.
            ' With a working date of day 10 and the server on day 12, the range runs from day 7 to
            ' day 10.
            Dim pmonth As System.DateTime = System.DateTime.Now.Subtract(TimeSpan.FromDays(5))
            Dim d As String = Crdate.ToString("dd")
            Dim m As String = Crdate.ToString("MM")
            Dim y As String = Crdate.ToString("yyyy")
            ' The working date and its day, month and year parts are written to hidden fields for
            ' client script to read.
            hidcurdate.Value = [cdate]
            hidcurday.Value = d
            hidcurmonth.Value = m
            hidcuryear.Value = y

            txtFromDate.Value = _genFun.GetDateString(pmonth, "dd/MM/yyyy")
            txtToDate.Value = [cdate]
            ' The "pl" tag suppresses the not-found warning when the default range has no eRx
            ' records.
            bindRpt(Crdate, pmonth, "pl")

        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
End Class
