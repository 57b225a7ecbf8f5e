Imports System.Globalization
Imports System.Net
Imports System.Net.Http
Imports System.Text.RegularExpressions

' Each job of the page as a browser sends it to the site that ./start serves (PORT, as there):
' a GET, then the UpdatePanel's async postback carrying the page's own view state.
Public Class PageTests
    ''' <summary>
    ''' Uses the PORT environment variable when it is set, otherwise 8088.
    ''' </summary>
    Private Shared ReadOnly Url As String = "http://127.0.0.1:" & If(Environment.GetEnvironmentVariable("PORT"), "8088") & "/MRD/OpNewRegistrationBarcodePrintingList.aspx"
    ''' <summary>
    ''' The cookie container sends the session cookie from the first GET with every postback, so
    ''' they share the session that holds HoCode.
    ''' </summary>
    Private ReadOnly client As New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer()})
    ''' <summary>
    ''' Each postback reuses this first page's view state, so the postbacks in one test do not
    ''' depend on one another.
    ''' </summary>
    Private ReadOnly page As String

    Public Sub New()
        ' xUnit creates a new instance for each test, so every test starts with a new GET and a
        ' new cookie container, and therefore a new session.
        page = client.GetStringAsync(Url).Result
    End Sub

    Private Function PostBack(ByVal target As String, ParamArray fields() As String) As String
        Dim form As New Dictionary(Of String, String) From {
            {"ScriptManager1", "UpdatePanel1|" & target}, {"__EVENTTARGET", target}, {"__EVENTARGUMENT", ""}, {"__ASYNCPOST", "true"}}
        For Each hidden As String In {"__VIEWSTATE", "__EVENTVALIDATION"}
            ' The hidden values are HTML-encoded in the markup and must be decoded before posting;
            ' the pattern expects id to come before value.
            form(hidden) = WebUtility.HtmlDecode(Regex.Match(page, "id=""" & hidden & """ value=""([^""]*)""").Groups(1).Value)
        Next
        ' fields come in name/value pairs: ("ChkDate","on","txtFrom",day) posts ChkDate=on and
        ' txtFrom=day. A field that is left out is not posted at all, so leaving out ChkDate
        ' submits the checkbox as unchecked.
        For i As Integer = 0 To fields.Length - 1 Step 2
            form(fields(i)) = fields(i + 1)
        Next
        Dim request As New HttpRequestMessage(HttpMethod.Post, Url) With {.Content = New FormUrlEncodedContent(form)}
        request.Headers.Add("X-MicrosoftAjax", "Delta=true")
        Dim response As HttpResponseMessage = client.SendAsync(request).Result
        Assert.Equal(HttpStatusCode.OK, response.StatusCode)
        Return response.Content.ReadAsStringAsync().Result
    End Function

    ' The patient numbers of the list's rows, in order.
    Private Shared Function Patients(ByVal html As String) As String()
        ' Non-greedy and across lines, each match takes the first div after a RwData row opens,
        ' which is the patient-number cell.
        Return (From m As Match In Regex.Matches(html, "<tr class=""RwData"">.*?<div>\s*(\S+)\s*</div>", RegexOptions.Singleline) Select m.Groups(1).Value).ToArray()
    End Function

    <Fact>
    Public Sub FirstLoadListsTodaysVisitsOfTheSignedInHospital()
        Assert.Contains("<th>Patient ID</th>", page)
        Assert.Equal({"0000000101", "0000000102", "0000000103"}, Patients(page))
        ' The hospital code from the session is written into the page's script.
        Assert.Contains("var HoCode = 'H01';", page)
    End Sub

    <Fact>
    Public Sub ShowWithADateRange()
        ' The day is formatted dd/MM/yyyy because the page expects dates in that format.
        Dim day As String = DateTime.Today.AddDays(-5).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
        Assert.Equal({"0000000104"}, Patients(PostBack("btnShow", "ChkDate", "on", "txtFrom", day, "txtTo", day)))
    End Sub

    <Fact>
    Public Sub ShowWithAPatientNumberWritesTheConvertedNumberBack()
        Dim result As String = PostBack("btnShow", "ChkDate", "on", "txtVisitptno", "102")
        Assert.Equal({"0000000102"}, Patients(result))
        ' "102" is padded to 0000000102, and the page writes that value back into the search box
        ' through script.
        Assert.Contains("$('#txtVisitptno').val('0000000102');", result)
    End Sub

    <Fact>
    Public Sub ShowWithoutTheDateFilter()
        ' With ChkDate left out, an empty patient number only produces a warning; with a number
        ' given, no date limit applies, so the visit from five days back is listed.
        Assert.Contains("ShowError('Warning','Please enter patient number')", PostBack("btnShow", "txtVisitptno", ""))
        Assert.Equal({"0000000104"}, Patients(PostBack("btnShow", "txtVisitptno", "104")))
    End Sub

    <Fact>
    Public Sub RefreshRebuildsTheList()
        Assert.Equal({"0000000101"}, Patients(PostBack("btnRefresh", "ChkDate", "on", "txtVisitptno", "101")))
    End Sub

    <Fact>
    Public Sub DuplicatePrintOfAnUnknownNumberReopensThePanel()
        ' 999 has no name, so the page warns and shows the duplicate-print panel again.
        Dim result As String = PostBack("btnPtsearch", "txtptno", "999")
        Assert.Contains("ShowError('Warning','Enter valid patient ID');", result)
        Assert.Contains("$('#divPrintDuplicate').show();", result)
    End Sub

    <Fact>
    Public Sub DuplicatePrintWithOnePolicyPrintsWithIt()
        Dim result As String = PostBack("btnPtsearch", "txtptno", "101")
        ' With a single policy, its insurer is put into txtins and printing starts at once, with
        ' no choice dialog.
        Assert.Contains("value=""National Insurance""", result)
        Assert.Contains("PrintBarcode(ptno, '', '', type, insno);", result)
        Assert.DoesNotContain("CallDialogIns", result)
    End Sub

    <Fact>
    Public Sub DuplicatePrintWithSeveralPoliciesListsThem()
        Dim result As String = PostBack("btnPtsearch", "txtptno", "102")
        ' Each policy row has its serial number, names, policy number, end date as dd/MM/yyyy and
        ' the insurance serial in tdinsno.
        Assert.Matches("id='tblINSLst'.*<td>1</td><td>Paramount</td><td>United India</td><td>Individual Gold</td><td>UI-2001</td><td>\d\d/\d\d/\d{4}</td><td id='tdinsno'>\d+</td>.*<td>2</td>.*SH-2002", result)
        Assert.Contains("CallDialogIns();", result)
        Assert.DoesNotContain("PrintBarcode", result)
    End Sub

    <Fact>
    Public Sub DuplicatePrintWithoutPoliciesClearsThePolicyOfThePatientBefore()
        Dim before As String = PostBack("btnPtsearch", "txtptno", "101")
        Dim result As String = PostBack("btnPtsearch", "txtptno", "103", "txtins", "National Insurance",
            "hdninsno", Regex.Match(before, "id=""hdninsno"" type=""hidden"" value=""(\d+)""").Groups(1).Value)
        Assert.Contains("PrintBarcode(ptno, '', '', type, insno);", result)
        ' Both the insurer box and the hidden serial come back empty.
        Assert.Matches("id=""txtins""[^>]* value="""" />", result)
        Assert.Contains("id=""hdninsno"" type=""hidden"" value="""" />", result)
        Assert.DoesNotContain("tblINSLst", result)
    End Sub
End Class
