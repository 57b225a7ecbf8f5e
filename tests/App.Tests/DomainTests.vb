Imports System.Globalization
Imports System.IO
Imports Cylaza.Mediware.CAS.Domain

' The domain classes against the sample rows that ./start loads (db/sample.sql).
Public Class DomainTests
    ''' <summary>
    ''' One instance serves all the page's data calls; each call opens and closes its own
    ''' connection, so no state is carried from one call to the next.
    ''' </summary>
    Private ReadOnly bll As New MRDOpNewPatRegsBarcodePrintBLL
    ''' <summary>
    ''' Every expected date is relative to this value, so the tests pass on any day as long as the
    ''' sample rows are laid out relative to the current date too.
    ''' </summary>
    Private ReadOnly today As DateTime = DateTime.Today

    Private Function List(ByVal fromDate As DateTime, ByVal toDate As DateTime, ByVal ptNo As String) As String()
        ' Always asks for hospital "H01" and list type "V", and keeps only pt_no in query order
        ' (visit date, then registration time), so the array comparisons check order as well as
        ' membership.
        Return (From r As DataRow In bll.GetNewRegisteredPatientList("H01", fromDate, toDate, ptNo, "V").Rows Select CStr(r("pt_no"))).ToArray()
    End Function

    <Fact>
    Public Sub ListKeepsTheHospitalsVisitsWithinBothBoundsInclusive()
        ' The visit five days back comes first because the query orders by visit date; today's
        ' three visits follow in registration-time order.
        Assert.Equal({"0000000104", "0000000101", "0000000102", "0000000103"}, List(today.AddDays(-5), today, ""))
        ' Equal bounds select exactly one day, because both comparisons include the bound and only
        ' the date part of each bound is sent.
        Assert.Equal({"0000000104"}, List(today.AddDays(-5), today.AddDays(-5), ""))
        Assert.Equal({"0000000101", "0000000102", "0000000103"}, List(today, today, ""))
        ' None of the four visits falls between four days back and yesterday, so this range must
        ' come back empty.
        Assert.Empty(List(today.AddDays(-4), today.AddDays(-1), ""))
    End Sub

    <Fact>
    Public Sub ListWithoutBoundsOrForOnePatient()
        ' DateTime.MinValue on both bounds adds no date condition, so all four of the hospital's
        ' visits come back.
        Assert.Equal(4, List(DateTime.MinValue, DateTime.MinValue, "").Length)
        Assert.Equal({"0000000104"}, List(DateTime.MinValue, DateTime.MinValue, "0000000104"))
        ' The date and patient conditions are joined with AND; patient 104 has no visit today, so
        ' the result is empty.
        Assert.Empty(List(today, today, "0000000104"))
    End Sub

    <Fact>
    Public Sub ListGivesTheColumnsThatThePageReads()
        Dim rows As DataRowCollection = bll.GetNewRegisteredPatientList("H01", today, today, "", "V").Rows
        Dim first As DataRow = rows(0)
        Assert.Equal("Anil Kumar", first("ptName"))
        Assert.Equal("M", first("ptSex"))
        ' ptAge is the whole years from date of birth to the visit date, cast to int, so it reads
        ' back as an Integer 40.
        Assert.Equal(40, first("ptAge"))
        Assert.Equal(today, first("VSD_DATE"))
        ' ptd_date keeps its time of day, and that time orders visits within the same day.
        Assert.Equal(today.AddHours(9).AddMinutes(15), first("ptd_date"))
        Assert.Equal("Ravi Menon", first("doc_name"))
        Assert.Equal("D01", first("do_code"))
        For Each column As String In {"SessionDesc", "VSN_TOKEN", "ptc_recordprint", "CounterDesc", "vsc_slno"}
            Assert.False(IsDBNull(first(column)), column)
        Next
        Assert.Equal({"N", "Y", "N"}, (From r As DataRow In rows Select CStr(r("barcode_printed"))).ToArray())
        ' A visit with no doctor passes doc_name through as DBNull, so readers of this column must
        ' check for DBNull.
        Assert.True(IsDBNull(rows(2)("doc_name")))
    End Sub

    <Fact>
    Public Sub PatNameIsEmptyForAnUnknownNumber()
        Assert.Equal("Beena Thomas", bll.GetPatName("0000000102"))
        ' No matching row takes the zero-row branch and returns "" instead of failing on Rows(0).
        Assert.Equal("", bll.GetPatName("0000000999"))
    End Sub

    <Fact>
    Public Sub PatInsuranceListsThePoliciesInSerialOrder()
        Dim two As DataTable = bll.GetPatInsurance("0000000102")
        Assert.Equal({"UI-2001", "SH-2002"}, (From r As DataRow In two.Rows Select CStr(r("POLICYNUMBER"))).ToArray())
        ' The serial numbers rise because the query orders by insuranceserialno.
        Assert.True(CInt(two.Rows(0)("INSURANCESERIALNO")) < CInt(two.Rows(1)("INSURANCESERIALNO")))
        Assert.Equal({"Paramount", "United India", "Individual Gold", today.AddDays(100)}, {two.Rows(0)("TPANAME"), two.Rows(0)("INC_DESC"), two.Rows(0)("POC_NAME"), two.Rows(0)("TODATE")})
        Assert.Equal(1, bll.GetPatInsurance("0000000101").Rows.Count)
        Assert.Equal(0, bll.GetPatInsurance("0000000103").Rows.Count)
        ' A policy with no end date keeps TODATE as DBNull.
        Assert.True(IsDBNull(bll.GetPatInsurance("0000000104").Rows(1)("TODATE")))
    End Sub

    <Fact>
    Public Sub PatientNumberConvertPadsDigitsOnly()
        Dim patient As New PatientBLL
        Assert.Equal("0000000101", patient.PatientNumberConvert(" 101 "))
        ' Any non-digit stops the padding; the entry is only trimmed and upper-cased.
        Assert.Equal("OP12A", patient.PatientNumberConvert(" op12a"))
        ' Blank input stays "", because the empty check runs before padding; without it, PadLeft
        ' would return ten zeros.
        Assert.Equal("", patient.PatientNumberConvert("  "))
    End Sub

    <Fact>
    Public Sub ConvertToDateLeavesTheValueOnABadText()
        Dim gen As New GenFunction
        Dim value As DateTime
        gen.ConvertToDate("05/03/2026", value, "dd/MM/yyyy")
        Assert.Equal(New DateTime(2026, 3, 5), value)
        ' The text does not match dd/MM/yyyy, so TryParseExact fails and value keeps the 5 March
        ' date set by the previous call.
        gen.ConvertToDate("2026-03-06", value, "dd/MM/yyyy")
        Assert.Equal(New DateTime(2026, 3, 5), value)
    End Sub

    <Fact>
    Public Sub AddToLogFileAppendsAnEntry()
        Dim folder As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "logs")
        ' Deleting the folder leaves Single exactly one log file to find, and shows that
        ' AddToLogFile creates the folder again; this assumes the LogFolder setting of the test
        ' run resolves to "logs".
        If Directory.Exists(folder) Then Directory.Delete(folder, True)
        Call New GenFunction().AddToLogFile("Method : Test", New InvalidOperationException("broken"), "one", "two")
        Dim text As String = File.ReadAllText(Directory.GetFiles(folder).Single())
        Assert.Contains("Method : Test", text)
        Assert.Contains("System.InvalidOperationException: broken", text)
        ' s1 and s2 are written on one line, joined by a single space.
        Assert.Contains("one two", text)
    End Sub
End Class
