' One test a job of the page, through HTTP against the started site (bash run.sh starts it).
Public Class PageTests
    <Fact>
    Public Sub OpeningThePageListsTodaysRefundsOfTheOutlet()
        ' Of these five refunds, only the paid one and the two cancelled ones are from today in
        ' the session's outlet; one is from yesterday and one is from outlet OU99.
        Dim patientNo As String = AddPatient(NewId(8))
        Dim paid As String = AddRefund(patientNo, DateTime.Now, 150.5D)
        Dim cancelled As String = AddRefund(patientNo, DateTime.Now, cancel:="C")
        Dim cancelledToo As String = AddRefund(patientNo, DateTime.Now, cancel:="Y")
        Dim yesterday As String = AddRefund(patientNo, DateTime.Today.AddDays(-1))
        Dim otherOutlet As String = AddRefund(patientNo, DateTime.Now, outletCode:="OU99")

        ' A plain GET is not a postback, so Page_Load sets both dates to today and runs the
        ' search.
        Dim html As String = New HttpClient().GetStringAsync(PageUrl).Result

        Assert.Equal(Today(), InputValue(html, "txtRefrmdate"))
        Assert.Equal(Today(), InputValue(html, "txtReTodate"))
        Dim row As String = GridRow(html, paid)
        Assert.Contains(">" & Today() & "</td>", row)
        Assert.Contains(">" & patientNo & "</td>", row)
        Assert.Contains("Mr. Patient", row)
        ' 150.5 must show as 150.50 once formatted with the hospital's decimal count.
        Assert.Contains(">150.50</td>", row)
        ' Both the C and the Y cancel flags must show as Cancelled, and a paid refund must not.
        Assert.DoesNotContain("Cancelled", row)
        Assert.Contains("Cancelled", GridRow(html, cancelled))
        Assert.Contains("Cancelled", GridRow(html, cancelledToo))
        Assert.Null(GridRow(html, yesterday))
        Assert.Null(GridRow(html, otherOutlet))
    End Sub

    <Fact>
    Public Sub SearchFiltersByPatientDateRangeAndRefundNumber()
        Dim typed As String = NewId(7)
        ' AddPatient returns the stored number for the typed ID, and the page must convert the
        ' typed ID to that same value before searching.
        Dim patientNo As String = AddPatient(typed)
        ' Day -5 at 23:00 checks that the time of day keeps a refund inside the range, while day
        ' -11 lies before a from date ten days back.
        Dim inRange As String = AddRefund(patientNo, DateTime.Today.AddDays(-5).AddHours(23))
        Dim todays As String = AddRefund(patientNo, DateTime.Now)
        Dim beforeRange As String = AddRefund(patientNo, DateTime.Today.AddDays(-11))
        Dim otherPatient As String = AddRefund(AddPatient(NewId(8)), DateTime.Now)
        Dim fromDate As String = DateText(DateTime.Today.AddDays(-10))

        ' PostBack's arguments after the button are refund number, from date, to date and patient
        ' ID.
        Dim html As String = PostBack("btnPatientSearch", "", fromDate, Today(), typed).Content.ReadAsStringAsync().Result

        Assert.Equal(patientNo, InputValue(html, "txtPatientID"))
        ' The converted ID must come back both as the input's value and in the script that sets
        ' the client box.
        Assert.Contains("$('#txtPatientID').val('" & patientNo & "');", html)
        Assert.NotNull(GridRow(html, inRange))
        Assert.NotNull(GridRow(html, todays))
        Assert.Null(GridRow(html, beforeRange))
        Assert.Null(GridRow(html, otherPatient))

        ' With the patient box empty, the refund number alone narrows the same date range to that
        ' one refund.
        html = PostBack("btnPatientSearch", todays, fromDate, Today(), "").Content.ReadAsStringAsync().Result

        Assert.NotNull(GridRow(html, todays))
        Assert.Null(GridRow(html, inRange))

        ' AB\ has no digit part, so it stays as typed, and its backslash must be escaped in the
        ' echoed script.
        html = PostBack("btnPatientSearch", "", Today(), Today(), "AB\").Content.ReadAsStringAsync().Result

        Assert.Contains("$('#txtPatientID').val('AB\\');", html)
    End Sub

    <Fact>
    Public Sub ClearEmptiesTheBoxesAndListsTodaysRefundsAgain()
        Dim patientNo As String = AddPatient(NewId(8))
        Dim todays As String = AddRefund(patientNo, DateTime.Now)
        Dim lastYear As String = AddRefund(patientNo, DateTime.Today.AddYears(-1))
        Dim lastYearDate As String = DateText(DateTime.Today.AddYears(-1))

        ' The boxes still hold last year's filters when Clear is pressed; Clear must ignore them
        ' and list only today's refunds.
        Dim html As String = PostBack("btnClear", lastYear, lastYearDate, lastYearDate, patientNo).Content.ReadAsStringAsync().Result

        Assert.Equal("", InputValue(html, "txtRefund"))
        Assert.Equal("", InputValue(html, "txtPatientID"))
        Assert.Equal(Today(), InputValue(html, "txtRefrmdate"))
        Assert.Equal(Today(), InputValue(html, "txtReTodate"))
        Assert.NotNull(GridRow(html, todays))
        Assert.Null(GridRow(html, lastYear))
    End Sub

    <Fact>
    Public Sub MissingDatesAndDatesInAnotherFormatWarn()
        ' An empty date only registers a warning, while the search still runs.
        Dim html As String = PostBack("btnPatientSearch", "", "", Today(), "").Content.ReadAsStringAsync().Result
        Assert.Contains("ShowError('Warning','Please enter from date ');", html)

        html = PostBack("btnPatientSearch", "", Today(), "", "").Content.ReadAsStringAsync().Result
        Assert.Contains("ShowError('Warning','Please enter to date ');", html)

        ' An ISO date and a month-first date each fail exact dd/MM/yyyy parsing, and the handler
        ' turns the thrown message into a warning.
        html = PostBack("btnPatientSearch", "", "2026-12-01", Today(), "").Content.ReadAsStringAsync().Result
        Assert.Contains("ShowError('Warning','Error On From Date Format ! ');", html)

        html = PostBack("btnPatientSearch", "", Today(), "12/31/2026", "").Content.ReadAsStringAsync().Result
        Assert.Contains("ShowError('Warning','Error On To Date Format ! ');", html)
    End Sub
End Class
