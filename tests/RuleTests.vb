' The rules the page's jobs rest on, called as the page calls them.
Public Class RuleTests
    <Fact>
    Public Sub ConvertToDateTakesOnlyTheGivenFormat()
        Dim genFunction As New GenFunction()
        Dim parsed As DateTime
        ' Read as dd/MM/yyyy, "05/02/2026" is 5 February, so the day comes first.
        Assert.True(genFunction.ConvertToDate("05/02/2026", parsed, "dd/MM/yyyy"))
        Assert.Equal(New DateTime(2026, 2, 5), parsed)
        ' An ISO-style date fails because only the given format is accepted.
        Assert.False(genFunction.ConvertToDate("2026-02-05", parsed, "dd/MM/yyyy"))
        ' This fails because February has no 31st day, even though the text matches the format.
        Assert.False(genFunction.ConvertToDate("31/02/2026", parsed, "dd/MM/yyyy"))
    End Sub

    <Fact>
    Public Sub PatientNumberConvertGivesTheStoredForm()
        Dim patientBll As New PatientBLL()
        ' Digits alone are left-padded with zeros to ten characters.
        Assert.Equal("0000012345", patientBll.PatientNumberConvert("12345"))
        ' A letter prefix is upper-cased and kept in front, and the zeros go after it, so "op77"
        ' becomes ten characters.
        Assert.Equal("OP00000077", patientBll.PatientNumberConvert("op77"))
        ' Letters alone are only upper-cased and not padded.
        Assert.Equal("ABC", patientBll.PatientNumberConvert("abc"))
        Assert.Equal("1234567890", patientBll.PatientNumberConvert("1234567890"))
    End Sub

    <Fact>
    Public Sub SearchLabRefundKeepsWholeDaysOfTheRange()
        Dim patientNo As String = AddPatient(NewId(8))
        ' 23:59 on the last day still counts, because the filter truncates rfd_date to its day.
        Dim lastMinute As String = AddRefund(patientNo, New DateTime(2025, 3, 10, 23, 59, 0))
        ' Midnight of the next day falls outside the range.
        Dim nextDay As String = AddRefund(patientNo, New DateTime(2025, 3, 11))
        Dim firstDay As String = AddRefund(patientNo, New DateTime(2025, 3, 1, 0, 0, 0))

        Dim found As DataTable = New BillingBLL().SearchLabRefund(" AND REFUNDBILLMAST.ou_code ='" & Outlet & "'  AND BILLMAST.PT_NO LIKE '%" & patientNo & "%'" &
            " AND TRUNC (REFUNDBILLMAST.rfd_date) >=TO_DATE ('01/03/2025', 'dd/mm/yyyy') AND TRUNC (REFUNDBILLMAST.rfd_date) <=TO_DATE ('10/03/2025', 'dd/mm/yyyy')")

        ' The refunds must come back ordered by date, not in the order they were inserted.
        Assert.Equal({firstDay, lastMinute}, found.Rows.Cast(Of DataRow).Select(Function(row) CStr(row("RF_NO"))))
        Assert.Equal({"01/03/2025", "10/03/2025"}, found.Rows.Cast(Of DataRow).Select(Function(row) CStr(row("rfd_date"))))
    End Sub

    <Fact>
    Public Sub AddToLogFileAppendsTheExceptionAndItsDetails()
        ' The Guid makes the message unique, so the log's last line can be tied to this call.
        Dim message As String = "Method : Page_Load " & Guid.NewGuid().ToString()
        Call New GenFunction().AddToLogFile(message, New InvalidOperationException("broken"), "source", "detail")

        Dim logged As String = IO.File.ReadAllLines(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "App_Data", "ErrorLog.txt")).Last()
        ' Each field is separated by " | ", with the exception shown as its type name and message.
        Assert.Matches("^\d{4}-\d\d-\d\d \d\d:\d\d:\d\d \| " & message & " \| System.InvalidOperationException: broken \| source \| detail$", logged)
    End Sub
End Class
