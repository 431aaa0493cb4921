Imports System
Imports System.Globalization
Imports System.IO
Imports System.Linq
Imports System.Text.RegularExpressions
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The page's jobs, through the page as the host serves it (start.sh must be running).
''' </summary>
Public Class PageTests
    Inherits OwnRowsTest

    ''' <summary>
    ''' Holds the last answer, so each Post resends the inputs of the page it follows.
    ''' </summary>
    Private ReadOnly page As New PageClient

    ''' <summary>
    ''' The tests that call this add one chart-out per patient, so the first row is that one.
    ''' </summary>
    Private Shared Function Stored(ByVal column As String, ByVal ptNo As String) As Object
        Return TestData.Scalar("SELECT " & column & " FROM chart_out WHERE pt_no = @p0", ptNo)
    End Function

    ''' <summary>Shows the tests' own day, 10/03/2001, for every doctor.</summary>
    Private Sub ShowDay()
        page.Open()
        ' Open comes first so the post carries the served form's inputs; ddlSearch 0 lists every
        ' doctor, as ShowListsTheRangeAndTheDoctorChosen bears out.
        page.Post("btnSearch", {"txtFDate", "10/03/2001", "txtTDate", "10/03/2001", "ddlSearch", "0"})
    End Sub

    <Fact>
    Public Sub TheServedPageIsItsAspxMarkupInOrder()
        Dim html As String = page.Open()
        Dim today As String = Date.Now.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
        Assert.Contains("Chart Out List For Analysis", html)
        ' A plain GET fills both date boxes with today's date in dd/MM/yyyy form.
        Assert.Equal(today, page.Value("txtFDate"))
        Assert.Equal(today, page.Value("txtTDate"))
        Assert.Contains("<option value=""TD1"">Test Doctor One</option>", html)
        Assert.Matches("<thead>\s*<tr>\s*<th[^>]*>Sl#</th>", html)
        For Each markup As String In {"<asp:", "runat=", "<%"}
            Assert.DoesNotContain(markup, html)
        Next
        ' Each relative link must appear exactly once, so no script or style is included twice.
        For Each link As Match In Regex.Matches(html, "(href|src)=""\.\./[^""]+""")
            Assert.Single(Regex.Matches(html, Regex.Escape(link.Value)).Cast(Of Match)())
        Next
        Dim src As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "src")
        Dim aspx As String = File.ReadAllText(Path.Combine(src, "MRD", "MRDPatientAnalysisEntry.aspx"))
        ' Each slice of the .aspx that the compiled page writes from its string resource is plain text
        ' standing whole between two tags.
        Dim designer As String = File.ReadAllText(Path.Combine(src, "ASP", "MRDPatientAnalysisEntry.aspx.designer.vb"))
        ' Each match gives an offset and a length into the .aspx text.
        For Each slice As Match In Regex.Matches(designer, "(?:WriteUTF8ResourceString\(writer, |CreateResourceBasedLiteralControl\()(\d+), (\d+)")
            Dim offset As Integer = CInt(slice.Groups(1).Value)
            Dim text As String = aspx.Substring(offset, CInt(slice.Groups(2).Value))
            ' For a slice at offset 120 of length 30, aspx(119) must be > and aspx(150) must be <,
            ' and the text may hold no server markup.
            Assert.True(aspx(offset - 1) = ">"c AndAlso aspx(offset + text.Length) = "<"c AndAlso Not Regex.IsMatch(text, "<%|%>|runat=|asp:"), "Resource slice " & slice.Value)
        Next
        ' Every line of the .aspx outside the server controls and the grid stands in the page, in order.
        aspx = Regex.Replace(aspx, "<asp:GridView.*</asp:GridView>|<ProgressTemplate>.*</ProgressTemplate>|<title>.*</title>", "", RegexOptions.Singleline)
        ' Server tags, inline code and ContentTemplate tags become line breaks, so the plain text
        ' around them splits into separate lines to look for; the grid, progress template and
        ' title were dropped whole just before.
        aspx = Regex.Replace(aspx, "</?asp:[^>]*>|<[^>]*runat=""server""[^>]*>|<%.*?%>|</?ContentTemplate>", ControlChars.Lf)
        Dim position As Integer = 0
        For Each line As String In aspx.Split(ControlChars.Lf).Select(Function(l) l.Trim())
            If line = "" Then Continue For
            ' Searching from the end of the last match makes an out-of-order line fail, and a
            ' repeated line must appear again further on.
            Dim found As Integer = html.IndexOf(line, position, StringComparison.Ordinal)
            Assert.True(found >= 0, "Not in the page, or out of order: " & line)
            position = found + line.Length
        Next
        Assert.Single(Regex.Matches(html, "function Getdate\(\)").Cast(Of Match)())
    End Sub

    <Fact>
    Public Sub OpeningThePageListsTodaysChartOutsOncePerPatient()
        TestData.AddChartOut("TP1", "V1", "TD1", Date.Today.AddHours(8))
        TestData.AddChartOut("TP1", "V2", "TD2", Date.Today.AddHours(9))
        TestData.AddChartOut("TP2", "V1", "TD2", Date.Today.AddHours(10))
        ' TP3's chart-out is yesterday, outside the day the page opens on, while TP1's two rows
        ' today give one grid row.
        TestData.AddChartOut("TP3", "V1", "TD1", Date.Today.AddDays(-1))
        page.Open()
        Dim listed As String() = page.Patients().Where(Function(p) p.StartsWith("TP")).ToArray()
        Assert.Equal({"TP1", "TP2"}, listed)
        ' The first chart-out of the day is the one shown.
        Assert.Equal("V1", page.Value(page.RowField("TP1", "hidVscSlno")))
    End Sub

    <Fact>
    Public Sub ShowListsTheRangeAndTheDoctorChosen()
        TestData.AddChartOut("TP1", "V1", "TD1", Day)
        TestData.AddChartOut("TP2", "V1", "TD2", Day.AddDays(1))
        TestData.AddChartOut("TP3", "V1", "TD1", Day.AddDays(2))
        page.Open()
        ' Over 10 to 11 March with TD1, only TP1 is listed: TP2 belongs to TD2 and TP3 falls on 12
        ' March.
        page.Post("btnSearch", {"txtFDate", "10/03/2001", "txtTDate", "11/03/2001", "ddlSearch", "TD1"})
        Assert.Equal({"TP1"}, page.Patients())
        ' With ddlSearch 0 over 10 to 12 March, TP3 at 12 March 00:00 is included because the
        ' whole end day is taken.
        page.Post("btnSearch", {"txtFDate", "10/03/2001", "txtTDate", "12/03/2001", "ddlSearch", "0"})
        Assert.Equal({"TP1", "TP2", "TP3"}, page.Patients())
    End Sub

    <Fact>
    Public Sub ShowWithFromAfterToWarnsAndARangeWithNothingEmptiesTheGrid()
        TestData.AddChartOut("TP1", "V1", "TD1", Day)
        ShowDay()
        Assert.Equal({"TP1"}, page.Patients())
        ' ddlSearch is not given, so Post resends the option selected in the last answer.
        page.Post("btnSearch", {"txtFDate", "11/03/2001", "txtTDate", "10/03/2001"})
        Assert.Contains("ShowError('Warning','From date cannot be greater than to date')", page.Html)
        ' TP1 is on the 10th only, so the 11th alone finds nothing and the grid is emptied.
        page.Post("btnSearch", {"txtFDate", "11/03/2001", "txtTDate", "11/03/2001"})
        Assert.Contains("ShowError('Warning','No data found')", page.Html)
        Assert.Empty(page.Patients())
    End Sub

    <Fact>
    Public Sub SaveStoresTheTimesEnteredAndShowsThem()
        TestData.AddChartOut("TP1", "V1", "TD1", Day.AddHours(9.25))
        ShowDay()
        ' As the browser saves: an UpdatePanel postback.
        page.Post("btSave", {page.RowField("TP1", "hidReport"), "10/03/2001 09:20:00 AM",
                             page.RowField("TP1", "hidConsult"), "10/03/2001 02:05:30 PM"}, "UpdatePanel1")
        Assert.Contains("ShowError('Info','Data Saved Successfully')", page.Html)
        Assert.Equal(Day.AddHours(9).AddMinutes(20), Stored("chd_ptreportedtime", "TP1"))
        ' 02:05:30 PM is stored as 14:05:30, keeping the seconds that the page's text carries.
        Assert.Equal(Day.AddHours(14).AddMinutes(5).AddSeconds(30), Stored("chd_ptconsulttime", "TP1"))
        ' The reloaded grid shows the stored time in the same text form that was posted.
        Assert.Equal("10/03/2001 02:05:30 PM", page.Value(page.RowField("TP1", "hidConsult")))
        Assert.Equal("E", page.Value(page.RowField("TP1", "hidEdit")))
    End Sub

    <Fact>
    Public Sub SaveWithNoTimeAsksForOne()
        TestData.AddChartOut("TP1", "V1", "TD1", Day)
        ShowDay()
        ' No field is changed, so both time fields are sent back empty and the page refuses to
        ' save.
        page.Post("btSave", {})
        Assert.Contains("ShowError('Error','Please enter the time')", page.Html)
        Assert.Equal(DBNull.Value, Stored("chd_ptreportedtime", "TP1"))
    End Sub

    <Fact>
    Public Sub SaveOfAClearedRowStoresNull()
        TestData.AddChartOut("TP1", "V1", "TD1", Day.AddHours(9), Day.AddHours(9.5), Day.AddHours(10))
        ShowDay()
        ' Stored times come back into the hidden fields in DD/MM/YYYY HH12:MI:SS AM form.
        Assert.Equal("10/03/2001 09:30:00 AM", page.Value(page.RowField("TP1", "hidReport")))
        ' Unlike SaveWithNoTimeAsksForOne, clearing a row that had times is saved, and the empty
        ' text reaches the database as NULL.
        page.Post("btSave", {page.RowField("TP1", "hidReport"), "", page.RowField("TP1", "hidConsult"), ""})
        Assert.Contains("ShowError('Info','Data Saved Successfully')", page.Html)
        Assert.Equal(DBNull.Value, Stored("chd_ptreportedtime", "TP1"))
        Assert.Equal(DBNull.Value, Stored("chd_ptconsulttime", "TP1"))
    End Sub

End Class
