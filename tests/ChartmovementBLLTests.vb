Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.IO
Imports System.Linq
Imports Cylaza.Mediware.CAS.Core
Imports Cylaza.Mediware.CAS.Domain
Imports Xunit

''' <summary>
''' The rules that the page's jobs rest on: the chart-out list and the saving of times.
''' </summary>
Public Class ChartmovementBLLTests
    Inherits OwnRowsTest

    ''' <summary>
    ''' xUnit makes a new instance for each test, so the base constructor rebuilds the test rows
    ''' before every test.
    ''' </summary>
    Private ReadOnly bll As New ChartmovementBLL

    ''' <summary>
    ''' Keeps only the TP rows, so other chart-outs in the database cannot change the result.
    ''' </summary>
    Private Function Listed(ByVal fromDate As Date, ByVal toDate As Date, ByVal doctorCode As String) As String()
        Return bll.GetPatientCharout(fromDate, toDate, doctorCode).Rows.Cast(Of DataRow)() _
            .Where(Function(r) r("PTNO").ToString().StartsWith("TP")).Select(Function(r) r("PTNO").ToString() & "/" & r("VSC_SLNO").ToString()).ToArray()
    End Function

    <Fact>
    Public Sub TheRangeTakesBothWholeEndDaysAndNothingOutside()
        ' With Day at 10/03/2001 00:00, the query takes 10 March 00:00 up to but not including 12
        ' March 00:00, so V1 and V4 fall outside and V2 and V3 stay.
        TestData.AddChartOut("TP1", "V1", "TD1", Day.AddMinutes(-1))
        TestData.AddChartOut("TP1", "V2", "TD1", Day)
        TestData.AddChartOut("TP1", "V3", "TD1", Day.AddDays(2).AddMinutes(-1))
        TestData.AddChartOut("TP1", "V4", "TD1", Day.AddDays(2))
        Assert.Equal({"TP1/V2", "TP1/V3"}, Listed(Day, Day.AddDays(1), ""))
    End Sub

    <Fact>
    Public Sub TheDoctorCodeFiltersAndAnEmptyCodeTakesEveryDoctor()
        TestData.AddChartOut("TP1", "V1", "TD1", Day.AddHours(9))
        TestData.AddChartOut("TP2", "V1", "TD2", Day.AddHours(10))
        ' An empty code makes the query's @doctorCode = '' test true, so both doctors come back.
        Assert.Equal({"TP2/V1"}, Listed(Day, Day, "TD2"))
        Assert.Equal({"TP1/V1", "TP2/V1"}, Listed(Day, Day, ""))
    End Sub

    <Fact>
    Public Sub RowsAreByTimeInTheTextFormsThatThePageParses()
        ' TP2 is added first but at 14:05, so its coming second proves the rows are ordered by
        ' chart-out time.
        TestData.AddChartOut("TP2", "V1", "TD2", Day.AddHours(14).AddMinutes(5), Day.AddHours(14).AddMinutes(7).AddSeconds(30))
        TestData.AddChartOut("TP1", "V1", "TD1", Day.AddHours(9))
        Dim rows As DataRow() = bll.GetPatientCharout(Day, Day, "").Rows.Cast(Of DataRow)().ToArray()
        Assert.Equal({"TP1", "TP2"}, rows.Select(Function(r) r("PTNO").ToString()).ToArray())
        Assert.Equal("", rows(0)("Saved"))
        ' to_char of NULL gives NULL, which is read back as DBNull rather than as empty text.
        Assert.Equal(DBNull.Value, rows(0)("CHD_PTREPORTEDTIME"))
        Dim row As DataRow = rows(1)
        ' The chart-out time is cut to the minute, while reported times keep their seconds; one
        ' time set is enough for Saved to be E.
        Assert.Equal("10/03/2001 02:05 PM", row("CHD_OUT"))
        Assert.Equal("10/03/2001 02:07:30 PM", row("CHD_PTREPORTEDTIME"))
        Assert.Equal(DBNull.Value, row("CHD_PTCONSULTTIME"))
        Assert.Equal("E", row("Saved"))
        Assert.Equal({"Test Patient Two", "Staff", "Test Doctor Two", "Morning", "OP", "TD2"},
                     {row("PTNAME"), row("PTC_DESC"), row("REQBY"), row("SESION"), row("CHC_TYPE"), row("DO_CODE")})
        Dim doctors As DataTable = bll.FillDoctor()
        Assert.Contains(doctors.Rows.Cast(Of DataRow)(), Function(r) r("Do_Code").Equals("TD1") AndAlso r("Doc_Name").Equals("Test Doctor One"))
    End Sub

    <Fact>
    Public Sub SavingStoresATimeLeftNothingAsNullOnTheMatchingRowOnly()
        ' Stored to the second, matched to the minute; the other rows differ in one key each.
        Dim chartOut As Date = Day.AddHours(9).AddSeconds(40)
        ' ChdOutDate 09:00 matches 09:00:40 once date_trunc cuts it to the minute; the fourth row
        ' truncates to 09:01 and stays unchanged.
        TestData.AddChartOut("TP1", "V1", "TD1", chartOut, Day.AddHours(9.5), Day.AddHours(10))
        TestData.AddChartOut("TP1", "V2", "TD1", chartOut, Day.AddHours(9.5), Day.AddHours(10))
        TestData.AddChartOut("TP1", "V1", "TD2", chartOut, Day.AddHours(9.5), Day.AddHours(10))
        TestData.AddChartOut("TP1", "V1", "TD1", chartOut.AddMinutes(1), Day.AddHours(9.5), Day.AddHours(10))
        ' ConsultTime is never set, so TimeOrNull sends its default as NULL.
        Dim item As New MRDPatientAnalysisDto With {.PT_NO = "TP1", .VSC_SLNO = "V1", .DO_CODE = "TD1", .CHC_TYPE = "OP",
                                                    .ChdOutDate = Day.AddHours(9), .ReportTime = Day.AddHours(11)}
        Assert.True(bll.SavePatientAnalysis(New List(Of MRDPatientAnalysisDto) From {item}))
        Assert.Equal(1L, TestData.Scalar("SELECT count(*) FROM chart_out WHERE pt_no = 'TP1' AND chd_ptreportedtime = @p0 AND chd_ptconsulttime IS NULL", Day.AddHours(11)))
        Assert.Equal(3L, TestData.Scalar("SELECT count(*) FROM chart_out WHERE pt_no = 'TP1' AND chd_ptreportedtime = @p0 AND chd_ptconsulttime = @p1", Day.AddHours(9.5), Day.AddHours(10)))
        ' Only the updated row has a NULL consulted time, and its chd_out still carries its 40
        ' seconds.
        Assert.Equal(chartOut, TestData.Scalar("SELECT chd_out FROM chart_out WHERE chd_ptconsulttime IS NULL AND pt_no = 'TP1'"))
    End Sub

    <Fact>
    Public Sub AFailedJobIsLoggedWithItsException()
        Dim genFn As New GenFunction
        ' The test expects LogFilePath to resolve to Error.log in the base folder; deleting the
        ' file first leaves only this test's entries to read.
        Dim logPath As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Error.log")
        File.Delete(logPath)
        genFn.AddToLogFile("Method : fillchartoutlist", New InvalidOperationException("database down"), "", "")
        genFn.AddToLogFile("Method : SavePatientAnalysis", New InvalidOperationException("second"), "", "")
        Dim log As String = File.ReadAllText(logPath)
        ' (?s) lets the dots cross line breaks, and the second entry matching after the first
        ' shows that entries are appended in order.
        Assert.Matches("(?s)Method : fillchartoutlist.*InvalidOperationException: database down.*Method : SavePatientAnalysis.*second", log)
    End Sub

End Class
