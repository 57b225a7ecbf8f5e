' Lists newly registered patients for barcode printing and lets staff reprint one patient's
' barcode. Fill_Rptrpatientlist binds the list on first load and again on Show and Refresh clicks.
' It filters either by a date range or by a patient number normalized through PatientBLL.
' Reprinting goes through Disp_ForDupprint: it resolves the patient and reads their insurance
' policies, prints at once when there are zero or one, and otherwise fills a policy table and
' calls CallDialogIns. All browser behaviour is sent through RunScript, and each print clicks
' btnRefresh so the list reloads.
Imports System.Web
Imports System.Web.UI
Imports Cylaza.Mediware.CAS.Domain

Public Class MRD_OpNewRegistrationBarcodePrintingList
    Inherits System.Web.UI.Page

    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager
    Protected WithEvents updateProgress1 As Global.System.Web.UI.UpdateProgress
    Protected WithEvents OptNewReg As Global.System.Web.UI.HtmlControls.HtmlInputRadioButton
    Protected WithEvents OPtVisit As Global.System.Web.UI.HtmlControls.HtmlInputRadioButton
    Protected WithEvents ChkDate As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox
    Protected WithEvents lbldate As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents txtFrom As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents Label1 As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents txtTo As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents Label4 As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents txtVisitptno As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents btnShow As Global.System.Web.UI.WebControls.Button
    Protected WithEvents Rptrpatientlist As Global.System.Web.UI.WebControls.Repeater
    Protected WithEvents txtptno As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtname As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtins As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents hdninsno As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents btnPtsearch As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents DivINSLst As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents UpdatePanel1 As Global.System.Web.UI.UpdatePanel
    Protected WithEvents btnRefresh As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents btnwindowClose As Global.System.Web.UI.WebControls.Button
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    ''' <summary>
    ''' One helper instance per page request, used for date parsing and formatting and for error
    ''' logging.
    ''' </summary>
    Dim _genFun As New GenFunction


    ''' <summary>
    ''' Binds the repeater and always passes "V" as the last argument. With ChkDate checked, dates
    ''' filter the list. Otherwise a visit patient number is required and both dates go as Nothing.
    ''' </summary>
    Private Sub Fill_Rptrpatientlist()
        Dim bllMrd As New MRDOpNewPatRegsBarcodePrintBLL
        Dim dt As New DataTable

        Dim dtFrom As DateTime
        Dim dtTo As DateTime

        Dim ptno As String = ""

        Try
            ' A blank From fills both boxes with today, replacing any To value, so the parse below
            ' gets valid text and the default range is a single day.
            If ChkDate.Checked = True And txtFrom.Value.Trim = "" Then
                txtFrom.Value = DateTime.Now.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
                txtTo.Value = DateTime.Now.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
            End If


            ' Leaving early keeps whatever rows the repeater last bound.
            If ChkDate.Checked = False And txtVisitptno.Value.Trim = "" Then
                RunScript("ShowError('Warning','Please enter patient number')", True)
                RunScript("scrolltbl();", True)
                Exit Sub
            End If


            ' Both boxes are parsed even when the date filter is off, but dtFrom and dtTo are used
            ' only in the checked branch.
            _genFun.ConvertToDate(txtFrom.Value, dtFrom, "dd/MM/yyyy")
            _genFun.ConvertToDate(txtTo.Value, dtTo, "dd/MM/yyyy")

            If Trim(txtVisitptno.Value) <> "" Then
                Dim bPat As New PatientBLL
                ptno = bPat.PatientNumberConvert(txtVisitptno.Value.Trim())
                ' Writes the converted number back into the box so the user sees the normalized
                ' form. The encoding stops quotes in it from ending the script string.
                RunScript("$('#txtVisitptno').val('" & HttpUtility.JavaScriptStringEncode(ptno) & "');", True)
            End If

            If ChkDate.Checked = True Then
                dt = bllMrd.GetNewRegisteredPatientList(CStr(Session("HoCode")), dtFrom, dtTo, ptno, "V")
            Else
                dt = bllMrd.GetNewRegisteredPatientList(CStr(Session("HoCode")), Nothing, Nothing, ptno, "V")
            End If

            Rptrpatientlist.DataSource = dt
            Rptrpatientlist.DataBind()
            ' The table script runs again after every bind, since each bind renders new rows.
            RunScript("scrolltbl();", True)
        Catch ex As Exception
            ' Errors are logged, the list is emptied so no earlier rows pass for the new filter, and
            ' the user is told.
            _genFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
            Rptrpatientlist.DataSource = Nothing
            Rptrpatientlist.DataBind()
            RunScript("ShowError('Error','The patient list could not be loaded')", True)
        End Try
    End Sub


    ''' <summary>
    ''' Only the first request binds here; on postbacks the button handlers rebind.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            Fill_Rptrpatientlist()

        End If
    End Sub
    ''' <summary>
    ''' Reprint path, using print type 'D'. A blank patient number does nothing. An empty name from
    ''' GetPatName counts as an unknown patient and reopens divPrintDuplicate with a warning.
    ''' </summary>
    Private Sub Disp_ForDupprint()

        Dim bllMrd As New MRDOpNewPatRegsBarcodePrintBLL
        Dim dt As New DataTable

        Dim str As String = ""
        Dim slno As Integer = 0

        Try

            If Trim(txtptno.Value) <> "" Then
                Dim bPat As New PatientBLL
                txtptno.Value = bPat.PatientNumberConvert(txtptno.Value.Trim())
            Else
                Exit Sub
            End If


            txtname.Value = bllMrd.GetPatName(txtptno.Value)
            If txtname.Value = "" Then
                RunScript("ShowError('Warning','Enter valid patient ID');", False)
                RunScript("$('#divPrintDuplicate').show();", True)
                RunScript("scrolltbl();", True)
                Exit Sub
            End If

            dt = bllMrd.GetPatInsurance(txtptno.Value)

            If dt.Rows.Count > 0 Then

                ' With one policy, its name and serial are stored in the inputs, then the scripts
                ' read hdninsno and print. Blocks are registered in this order, so the variables
                ' are declared before PrintBarcode uses them.
                If dt.Rows.Count = 1 Then

                    txtins.Value = dt.Rows(0)("INC_DESC").ToString()
                    hdninsno.Value = dt.Rows(0)("INSURANCESERIALNO").ToString()
                    RunScript("var ptno = $('#txtptno').val();", False)
                    RunScript("var insno = $('#hdninsno').val();", False)
                    RunScript("var type = 'D';", False)
                    RunScript("PrintBarcode(ptno, '', '', type, insno);", False)
                    ' The click posts back to btnRefresh_ServerClick, which reloads the list after
                    ' the print.
                    RunScript("$('#btnRefresh').click();", False)
                    RunScript("scrolltbl();", True)
                    Exit Sub


                End If

                ' With several policies, no print happens here. Each row becomes a table row and
                ' its text fields are HTML-encoded.
                str += "<div>"
                str += "<table id='tblINSLst' class='CommonTable dataTable' cellspacing='0' cellpadding='5' width='100%'>"
                str += "<tr><th style='width: 5%;'>Sl#</th><th style='width: 5%;'>TPA</th><th style='width: 25%;'>Insurance Company</th><th style='width: 25%;'>Policy Name</th>"
                str += "<th style='width: 25%;'>Policy#</th><th style='width: 15%;'>Val.Upto</th></tr>"
                For Each dr As DataRow In dt.Rows
                    ' Rows are numbered from 1, so three policies show Sl# 1, 2 and 3.
                    slno += 1
                    str += "<tr><td>" & slno & "</td>"
                    str += "<td>" & HttpUtility.HtmlEncode(Convert.ToString(dr("TPANAME"))) & "</td>"
                    str += "<td>" & HttpUtility.HtmlEncode(Convert.ToString(dr("INC_DESC"))) & "</td>"
                    str += "<td>" & HttpUtility.HtmlEncode(Convert.ToString(dr("POC_NAME"))) & "</td>"
                    str += "<td>" & HttpUtility.HtmlEncode(Convert.ToString(dr("POLICYNUMBER"))) & "</td>"
                    ' A policy with no TODATE has no end date, so its Val.Upto cell stays empty.
                    str += "<td>" & If(IsDBNull(dr("TODATE")), "", _genFun.GetDateString(CDate(dr("TODATE")), "dd/MM/yyyy")) & "</td>"
                    ' The seventh cell, with id tdinsno and no header, holds the policy's serial
                    ' number.
                    str += "<td id='tdinsno'>" & HttpUtility.HtmlEncode(Convert.ToString(dr("INSURANCESERIALNO"))) & "</td>"
                    str += "</tr>"
                Next
                str += "</table>"
                str += "</div>"

                ' The table is placed in DivINSLst before CallDialogIns runs on document ready.
                DivINSLst.InnerHtml = str
                RunScript("CallDialogIns();", True)
                RunScript("scrolltbl();", True)
            Else
                ' No policy rows: the policy of any patient searched before is cleared, so the
                ' print has no insurance serial.
                txtins.Value = ""
                hdninsno.Value = ""
                RunScript("var ptno = $('#txtptno').val();", False)
                RunScript("var insno = $('#hdninsno').val();", False)
                RunScript("var type = 'D';", False)
                RunScript("PrintBarcode(ptno, '', '', type, insno);", False)
                RunScript("$('#btnRefresh').click();", False)
            End If
        Catch ex As Exception
            ' Failures here are only logged; no message is shown to the user.
            _genFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub


    Protected Sub btnPtsearch_ServerClick(sender As Object, e As EventArgs) Handles btnPtsearch.ServerClick
        Disp_ForDupprint()
    End Sub

    ''' <summary>
    ''' Queues a script for the browser. With addScriptTag set, it is wrapped to run on document
    ''' ready.
    ''' </summary>
    Private Sub RunScript(ByVal Script As String, Optional ByVal addScriptTag As Boolean = False)
        If addScriptTag Then
            Script = "$(document).ready(function() {   " + Script + "});"
        End If
        ' The key combines the current second with a Rnd value, so blocks registered in the same
        ' request get distinct keys and are not dropped as duplicates.
        ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), System.DateTime.Now.ToString("yyyyMMddHHmmss") & CStr(Rnd(1500)), Script, True)
    End Sub

    Protected Sub btnRefresh_ServerClick(sender As Object, e As EventArgs) Handles btnRefresh.ServerClick
        Fill_Rptrpatientlist()
    End Sub

    Protected Sub btnShow_Click(sender As Object, e As EventArgs) Handles btnShow.Click
        Fill_Rptrpatientlist()
        ' Sent after the bind to turn btnShow back on, using no ready wrapper.
        RunScript(" $('#btnShow').attr('disabled',false);")
    End Sub

End Class
