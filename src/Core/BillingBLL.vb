Namespace Cylaza.Sysatro.CAS.Core
    Public Class BillingBLL
        ''' <summary>
        ''' The criteria go after WHERE 1 = 1, so each condition must start with AND, and an empty
        ''' string returns every refund; rows come ordered by refund date then number, with the date
        ''' already turned into dd/mm/yyyy text.
        ''' </summary>
        Public Function SearchLabRefund(ByVal criteria As String) As DataTable
            Return DataAccess.GetDataTable("SELECT TO_CHAR(REFUNDBILLMAST.RFD_DATE, 'dd/mm/yyyy') AS rfd_date, REFUNDBILLMAST.RF_NO, BILLMAST.PT_NO," &
                " REFUNDBILLMAST.RFC_SLNO, SALUTATION.SAC_ALIAS, PATIENT.PTC_NAME, REFUNDBILLMAST.RFC_CACR, REFUNDBILLMAST.RFN_NETAMT, REFUNDBILLMAST.RFC_CANCEL" &
                " FROM REFUNDBILLMAST INNER JOIN BILLMAST ON BILLMAST.BM_NO = REFUNDBILLMAST.BM_NO" &
                " INNER JOIN PATIENT ON PATIENT.PT_NO = BILLMAST.PT_NO" &
                " LEFT JOIN SALUTATION ON SALUTATION.SA_CODE = PATIENT.SA_CODE" &
                " WHERE 1 = 1" & criteria &
                " ORDER BY REFUNDBILLMAST.RFD_DATE, REFUNDBILLMAST.RF_NO")
        End Function
    End Class
End Namespace
