Imports System.Data

Namespace Cylaza.Sysatro.CAS.Core
    Public Class OPRefundBLL
        ''' <summary>The outpatient advance refunds that match the condition, with their advance and patient.</summary>
        Public Function RefundSearch(ByVal condition As String) As DataTable
            ' The caller's condition is pasted in unchanged after WHERE, so it must be a complete
            ' predicate over REFUNDOPADVANCE, OPADVANCE and Patient; an empty one leaves WHERE
            ' with no predicate and the query fails. The date comes back as DD/MM/YYYY text and
            ' the amount as text. A NULL cancel flag reads as 'N'. Rows are sorted by date, then
            ' by refund number.
            Return Database.Query("SELECT to_char(REFUNDOPADVANCE.RFD_DATE, 'DD/MM/YYYY') AS RFD_DATE, REFUNDOPADVANCE.RF_NO AS rf_no," &
                " OPADVANCE.AR_NO, OPADVANCE.PT_NO, REFUNDOPADVANCE.RFC_SLNO, Patient.SAC_ALIAS, Patient.PTC_PTNAME," &
                " REFUNDOPADVANCE.RFN_AMT::text AS RFN_AMT, OPADVANCE.ARN_AMOUNT, coalesce(REFUNDOPADVANCE.RFC_CANCEL, 'N') AS rfc_cancel" &
                " FROM REFUNDOPADVANCE" &
                " JOIN OPADVANCE ON OPADVANCE.MH_CODE = REFUNDOPADVANCE.MH_CODE AND OPADVANCE.AR_NO = REFUNDOPADVANCE.AR_NO" &
                " JOIN Patient ON Patient.PT_NO = OPADVANCE.PT_NO" &
                " WHERE " & condition &
                " ORDER BY REFUNDOPADVANCE.RFD_DATE, REFUNDOPADVANCE.RF_NO")
        End Function
    End Class
End Namespace
