' The tests' own rows in the database, and the page's requests as a browser sends them to the started site.
Public Module Site
    Public Const PageUrl As String = "http://127.0.0.1:8080/Billing/LabRefundSearch.aspx?module=LR"
    Public Const Outlet As String = "OU01"
    Private ReadOnly Ids As New Random()

    ' A day as the page's date boxes hold it.
    Public Function DateText(ByVal day As DateTime) As String
        Return day.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
    End Function

    Public Function Today() As String
        Return DateText(DateTime.Today)
    End Function

    Public Function NewId(ByVal digits As Integer) As String
        SyncLock Ids
            Return Ids.Next(CInt(10 ^ (digits - 1)), CInt(10 ^ digits)).ToString()
        End SyncLock
    End Function

    Private Sub Execute(ByVal sql As String, ParamArray values() As Object)
        Using connection As New Npgsql.NpgsqlConnection(System.Configuration.ConfigurationManager.ConnectionStrings("CAS").ConnectionString)
            connection.Open()
            Using command As New Npgsql.NpgsqlCommand(sql, connection)
                For i As Integer = 0 To values.Length - 1
                    command.Parameters.AddWithValue("p" & i, values(i))
                Next
                command.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ' A new patient, stored under the 10-character number, with one bill; returns that number.
    Public Function AddPatient(ByVal typedNumber As String) As String
        Dim patientNo As String = typedNumber.PadLeft(10, "0"c)
        Execute("INSERT INTO SALUTATION (SA_CODE, SAC_ALIAS) VALUES ('MR', 'Mr.') ON CONFLICT DO NOTHING")
        Execute("INSERT INTO PATIENT (PT_NO, SA_CODE, PTC_NAME) VALUES (@p0, 'MR', @p1)", patientNo, "Patient " & typedNumber)
        Execute("INSERT INTO BILLMAST (BM_NO, PT_NO) VALUES (@p0, @p0)", patientNo)
        Return patientNo
    End Function

    ' A refund of the patient's bill; returns its refund number.
    Public Function AddRefund(ByVal patientNo As String, ByVal refundDate As DateTime, Optional ByVal amount As Decimal = 10D,
                              Optional ByVal cancel As String = "N", Optional ByVal outletCode As String = Outlet) As String
        Dim refundNo As String = NewId(6)
        Execute("INSERT INTO REFUNDBILLMAST (RFC_SLNO, RF_NO, RFD_DATE, OU_CODE, BM_NO, RFC_CACR, RFN_NETAMT, RFC_CANCEL) VALUES (@p0, @p1, @p2, @p3, @p4, 'CASH', @p5, @p6)",
                Guid.NewGuid().ToString("N").Substring(0, 20), refundNo, refundDate, outletCode, patientNo, amount, cancel)
        Return refundNo
    End Function

    ' The grid row that shows this refund number, or Nothing.
    Public Function GridRow(ByVal html As String, ByVal refundNo As String) As String
        Return html.Split({"<tr>"}, StringSplitOptions.None).FirstOrDefault(Function(row) row.Contains(">" & refundNo & "</td>"))
    End Function

    Public Function InputValue(ByVal html As String, ByVal id As String) As String
        Return Text.RegularExpressions.Regex.Match(html, "id=""" & id & """[^>]*value=""([^""]*)""").Groups(1).Value
    End Function

    ' Opens the page, then posts the form back as the UpdatePanel sends the button's click, with the boxes filled in.
    Public Function PostBack(ByVal button As String, ByVal refundNo As String, ByVal fromDate As String, ByVal toDate As String,
                             ByVal patientId As String) As HttpResponseMessage
        Dim client As New HttpClient()
        Dim page As String = client.GetStringAsync(PageUrl).Result
        Dim fields As New Dictionary(Of String, String) From {
            {"__EVENTTARGET", button}, {"__EVENTARGUMENT", ""},
            {"__VIEWSTATE", HiddenValue(page, "__VIEWSTATE")}, {"__EVENTVALIDATION", HiddenValue(page, "__EVENTVALIDATION")},
            {"txtRefund", refundNo}, {"txtRefrmdate", fromDate}, {"txtReTodate", toDate}, {"txtPatientID", patientId},
            {"hdnpage", ""}, {"hfMdule", "LR"}, {"ScriptManger1", "UpdatePanel1|" & button}, {"__ASYNCPOST", "true"}}
        Dim request As New HttpRequestMessage(HttpMethod.Post, PageUrl)
        request.Headers.Add("X-MicrosoftAjax", "Delta=true")
        request.Content = New FormUrlEncodedContent(fields)
        Return client.SendAsync(request).Result
    End Function

    Private Function HiddenValue(ByVal html As String, ByVal id As String) As String
        Return Text.RegularExpressions.Regex.Match(html, "id=""" & id & """ value=""([^""]*)""").Groups(1).Value
    End Function
End Module
