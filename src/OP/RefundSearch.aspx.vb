Imports Cylaza.Sysatro.CAS.Core
Imports Cylaza.Sysatro.CAS.Domain
Imports System.Linq
Imports System.Data

Public Partial Class OP_RefundSearch
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Number of decimal places used to format refund amounts; set on every page load from the
    ''' first hospital record.
    ''' </summary>
    Dim decimalCount As Decimal

    Dim _Criteria As New Criteria

    Dim _HospitalDto As HospitalDto
    Dim _HospitalBll As New HospitalBLL

    Dim _genFun As New GenFunction


    ''' <summary>
    ''' Runs on every request, postbacks included, so decimalCount is ready before any search
    ''' handler formats amounts.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        _genFun.CheckSession()
        'get decimal setting 
        _HospitalDto = _HospitalBll.Retrieve(_Criteria).ElementAtOrDefault(0)
        decimalCount = Convert.ToDecimal(_HospitalDto.HospitalDecimal)
    End Sub


    Protected Sub btnClear_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClear.ServerClick
        txtPatientID.Value = ""
        txtRefdate.Value = ""
        txtPatientName.Value = ""
        txtAdvno.Value = ""
        txtRefund.Value = ""
        grdPatients.DataSource = Nothing
        grdPatients.DataBind()
        ' Re-runs the client date setup and puts focus back on the patient ID box after the
        ' postback.
        RunScript("dateload();$('#txtPatientID').focus();")
    End Sub

    Private Sub RunScript(ByVal Script As String)
        ' The key joins a timestamp with a Rnd value so that several scripts registered in one
        ' request, as SearchRefund does, get distinct keys and are not dropped as duplicates.
        ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), DateTime.Now.ToString("yyyyMMddHHmmss") & (Rnd(1500)), Script, True)
    End Sub

    Protected Sub btnPatientSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPatientSearch.Click
        SearchRefund()
    End Sub

    Private Sub SearchRefund()
        Dim _OPRefundBLL As New OPRefundBLL
        Dim _PatientBLL As New PatientBLL


        Dim refunds As DataTable
        Dim convertedDate As Date
        Dim condition As String = ""

        ' With all five boxes empty, no query is run; the grid is cleared and a warning is shown
        ' instead.
        If txtAdvno.Value.Trim = "" And txtPatientID.Value.Trim = "" And txtPatientName.Value.Trim = "" And txtRefund.Value = "" And txtRefdate.Value = "" Then
            grdPatients.DataSource = Nothing
            grdPatients.DataBind()
            RunScript("ShowError('Warning','Please enter at least one criteria.')")
            RunScript("dateload();$('#txtPatientID').focus();")
        Else
            ' The condition always begins with the hospital code from the session, or an empty
            ' code if none is set, so every later clause can start with "and".
            condition = condition & " REFUNDOPADVANCE.mh_code ='" & IIf(Session("HoCode") <> Nothing, Session("HoCode"), "") & "'"

            If txtRefund.Value.Trim <> "" Then
                ' Quotes are removed and the value is zero-padded to six characters, so "45"
                ' becomes "000045". It is written back so the box shows the value that was
                ' searched.
                txtRefund.Value = txtRefund.Value.Replace("'", "").PadLeft(6, "0")
                condition = condition & " and REFUNDOPADVANCE.rf_no ='" & txtRefund.Value.Trim & "'"
            End If

            If txtAdvno.Value.Trim <> "" Then
                txtAdvno.Value = txtAdvno.Value.Replace("'", "").PadLeft(6, "0")
                condition = condition & " and OPADVANCE.ar_no = '" & txtAdvno.Value & "'"
            End If

            If txtPatientID.Value.Trim <> "" Then
                ' The patient ID is normalised by PatientBLL and written back to the box before it
                ' is used in the filter.
                txtPatientID.Value = _PatientBLL.PatientNumberConvert(txtPatientID.Value.Trim)
                condition = condition & " and OPADVANCE.pt_no ='" & txtPatientID.Value.Trim.Replace("'", "''") & "'"
            End If

            If txtPatientName.Value <> "" Then
                ' Matches the name as an upper-cased substring anywhere in the trimmed patient
                ' name, with quotes doubled.
                condition = condition & " and  upper(trim(Patient.PTC_PTNAME)) like '%" & txtPatientName.Value.ToUpper.Replace("'", "''") & "%'"
            End If

            If txtRefdate.Value <> Nothing Then
                ' Parses dd/MM/yyyy, then limits the refund date to the whole day, from 00:00:00
                ' to 23:59:59, through to_date.
                _genFun.ConvertToDate(txtRefdate.Value, convertedDate, "dd/MM/yyyy")
                condition = condition & " and REFUNDOPADVANCE.RFD_DATE between to_date('" & convertedDate.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " 00:00:00',  'dd/MM/yyyy hh24:mi:ss')"
                condition = condition & " and to_date('" & convertedDate.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " 23:59:59',  'dd/MM/yyyy hh24:mi:ss')  "
            End If

            refunds = _OPRefundBLL.RefundSearch(condition)

            If refunds.Rows.Count > 0 Then
                For Each dr As DataRow In refunds.Rows
                    ' RFN_AMT is replaced in place by formatted text. With decimalCount 2, 1500
                    ' becomes 1500.00, grouped according to regional settings.
                    dr("RFN_AMT") = FormatNumber(dr("RFN_AMT"), CInt(decimalCount), TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                Next

                ' hidHeight comes from the client; it changes the page size only when its numeric
                ' value is above 1.
                If Val(hidHeight.Value) > 1 Then
                    grdPatients.PageSize = Val(hidHeight.Value)
                End If

                grdPatients.DataSource = refunds
                grdPatients.DataBind()

            Else

                grdPatients.DataSource = Nothing
                grdPatients.DataBind()

                RunScript("ShowError('Warning','Could not find such refund.')")

            End If

            RunScript("dateload();")
        End If

    End Sub

    ''' <summary>
    ''' The grid keeps no data between postbacks, so changing pages re-runs the search with the
    ''' current boxes and the new page index.
    ''' </summary>
    Protected Sub grdPatients_PageIndexChanging(ByVal sender As Object, ByVal e As GridViewPageEventArgs) Handles grdPatients.PageIndexChanging
        grdPatients.PageIndex = e.NewPageIndex

        SearchRefund()
    End Sub
End Class
