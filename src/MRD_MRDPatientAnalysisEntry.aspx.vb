' Lists patients' chart-out records for a date range and an optional doctor, and saves the report
' and consult times entered against each row. On the first request both date boxes default to
' today, the doctor list is filled and the grid is loaded. The search button reloads the grid with
' the same query. fillchartoutlist checks the date order, fetches rows from ChartmovementBLL,
' keeps one row per PTNO and binds grdCharout. Saving walks the bound grid rows, reads their
' hidden inputs into MRDPatientAnalysisDto objects and hands the list to the business layer, then
' reloads the grid.
Imports System
Imports System.Collections
Imports System.Web
Imports System.Web.SessionState
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Globalization
Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.Core
Imports System.Collections.Generic
Imports Microsoft.VisualBasic


Partial Public Class MRD_MRDPatientAnalysisEntry
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' The dates are defaulted only on the first request, so values posted back are kept. The
    ''' client calls are registered again on every request, postbacks included.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim GenFn As New GenFunction
        Try
            If Not IsPostBack Then
                txtFDate.Value = DateTime.Now.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
                txtTDate.Value = DateTime.Now.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
                Loaddoctorsearch()
                fillchartoutlist()
                GenFn.RunScript(Me, "scrolltbl();", False)
            End If
            GenFn.RunScript(Me, "scrolltbl();", False)
            GenFn.RunScript(Me, "Getdate();", False)
        Catch ex As Exception
            GenFn.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Binds Doc_Name as the text and Do_Code as the value. The "--Select--" item with value "0" is
    ''' inserted after DataBind so the binding does not drop it, and fillchartoutlist reads "0" as
    ''' no doctor filter. An empty result adds no items at all. The function returns False only when
    ''' an exception was logged.
    ''' </summary>
    Public Function Loaddoctorsearch() As Boolean
        Dim BussLayer As New ChartmovementBLL
        Dim dt As New DataTable
        Try
            dt = BussLayer.FillDoctor()
            If dt.Rows.Count > 0 Then
                ddlSearch.DataSource = dt
                ddlSearch.DataTextField = "Doc_Name"
                ddlSearch.DataValueField = "Do_Code"
                ddlSearch.DataBind()
                ddlSearch.Items.Insert(0, New ListItem("--Select--", "0"))
            End If
            Return True
        Catch ex As Exception
            Dim GenFn As New GenFunction
            GenFn.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reruns the query with whatever dates and doctor are currently posted.
    ''' </summary>
    Protected Sub btnSearch_ServerClick(sender As Object, e As EventArgs) Handles btnSearch.Click
        Dim GenFn As New GenFunction
        fillchartoutlist()
        GenFn.RunScript(Me, "scrolltbl();", False)
    End Sub

    ''' <summary>
    ''' Unbinds the grid so rows from an earlier search are not left showing.
    ''' </summary>
    Public Function clearrepeater() As Boolean
        grdCharout.DataSource = Nothing
        grdCharout.DataBind()
        Return True
    End Function

    Public Function fillchartoutlist() As Boolean
        Dim dt As New DataTable
        Dim BussLayer As New ChartmovementBLL
        Dim GenFn As New GenFunction
        ' Stays "" when the placeholder or nothing is selected, and that empty code is passed on
        ' to GetPatientCharout.
        Dim docode As String = ""
        Dim FDatev As DateTime
        Dim TDatev As DateTime
        Try
            If (ddlSearch.SelectedValue <> "0") And (ddlSearch.SelectedValue <> "") Then
                docode = ddlSearch.SelectedValue
            End If
            ' Both dates are read day first, then month.
            GenFn.ConvertToDate(txtTDate.Value, TDatev, "dd/MM/yyyy")
            GenFn.ConvertToDate(txtFDate.Value, FDatev, "dd/MM/yyyy")
            ' A reversed range shows a warning and returns without rebinding, so the grid keeps
            ' its previous rows.
            If FDatev > TDatev Then
                RunScript("ShowError('Warning','From date cannot be greater than to date')")
                Return False
            End If
            dt = BussLayer.GetPatientCharout(FDatev, TDatev, docode)
            If dt.Rows.Count > 0 Then
                dt = DeleteDuplicateFromDataTable(dt, "PTNO")
                grdCharout.DataSource = dt
                grdCharout.DataBind()
            Else
                RunScript("ShowError('Warning','No data found')")
                clearrepeater()
                Return False
            End If
            GenFn.RunScript(Me, "scrolltbl();", False)
            GenFn.RunScript(Me, "Getdate();", False)
            Return True
        Catch ex As Exception
            GenFn.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Keeps the first row for each value of columnName and drops later ones. For example, PTNO
    ''' values A, B, A, C leave A, B, C. Duplicates are collected first and removed after the loop,
    ''' because removing rows while enumerating Rows would break the For Each. The same table is
    ''' changed in place and returned. All DBNull keys count as a single value.
    ''' </summary>
    Protected Function DeleteDuplicateFromDataTable(ByVal dtDuplicate As DataTable, ByVal columnName As String) As DataTable
        Dim hashTableLocal As New Hashtable
        Dim arrayListDuplicate As New ArrayList
        For Each dr As DataRow In dtDuplicate.Rows
            If hashTableLocal.Contains(dr(columnName)) Then
                arrayListDuplicate.Add(dr)
            Else
                hashTableLocal.Add(dr(columnName), String.Empty)
            End If
        Next
        For Each dr As DataRow In arrayListDuplicate
            dtDuplicate.Rows.Remove(dr)
        Next
        DeleteDuplicateFromDataTable = dtDuplicate
    End Function

    Private Sub RunScript(ByVal Script As String, Optional ByVal addScriptTag As Boolean = False)
        If (addScriptTag) Then
            Script = "$(document).ready(function() {   " & Script & "});"
        End If
        ' The key is the time to the second plus a random number, so several blocks registered in
        ' one request get distinct keys. A repeated type and key pair would be ignored. When
        ' addScriptTag is True, the script is wrapped to run once the document is ready.
        ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), DateTime.Now.ToString("yyyyMMddHHmmss") + CType(Rnd(1500), String), Script, True)
    End Sub

    ''' <summary>
    ''' Emits the header row inside a thead element. The guard skips this when the grid has no data
    ''' rows.
    ''' </summary>
    Protected Sub grdCharout_PreRender(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCharout.PreRender
        If grdCharout.Rows.Count > 0 Then
            grdCharout.UseAccessibleHeader = True
            grdCharout.HeaderRow.TableSection = TableRowSection.TableHeader
        End If
    End Sub

    ''' <summary>
    ''' SavePatientAnalysis catches and logs its own errors, so this outer catch only sees failures
    ''' outside it.
    ''' </summary>
    Protected Sub btSave_ServerClick(sender As Object, e As EventArgs) Handles btSave.ServerClick
        Try
            SavePatientAnalysis()
        Catch ex As Exception
            Dim genfun As New GenFunction
            genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    Public Function SavePatientAnalysis() As Boolean
        Dim lstMRDPatientAnalysis As New List(Of MRDPatientAnalysisDto)
        Dim objChartmovementBLL As New ChartmovementBLL
        Dim GenFn As New GenFunction
        Try
            Dim MRDPatientAnalysisDto As MRDPatientAnalysisDto
            For i As Integer = 0 To grdCharout.Rows.Count - 1
                MRDPatientAnalysisDto = New MRDPatientAnalysisDto

                ' A row is saved only if a report time or a consult time was entered, or hidEdit
                ' holds "E". Other rows are skipped.
                If (CType(grdCharout.Rows(i).FindControl("hidReport"), HtmlInputHidden).Value.Trim() <> "") Or (CType(grdCharout.Rows(i).FindControl("hidConsult"), HtmlInputHidden).Value.Trim() <> "") Or (CType(grdCharout.Rows(i).FindControl("hidEdit"), HtmlInputHidden).Value.Trim() = "E") Then
                    If CType(grdCharout.Rows(i).FindControl("hidReport"), HtmlInputHidden).Value.Trim() <> "" Then
                        ' Times are parsed as 12-hour clock values with seconds and AM/PM.
                        GenFn.ConvertToDate(CType(grdCharout.Rows(i).FindControl("hidReport"), HtmlInputHidden).Value.Trim(), MRDPatientAnalysisDto.ReportTime, "dd/MM/yyyy hh:mm:ss tt")
                    Else
                        MRDPatientAnalysisDto.ReportTime = Nothing
                    End If
                    If CType(grdCharout.Rows(i).FindControl("hidConsult"), HtmlInputHidden).Value.Trim() <> "" Then
                        GenFn.ConvertToDate(CType(grdCharout.Rows(i).FindControl("hidConsult"), HtmlInputHidden).Value.Trim(), MRDPatientAnalysisDto.ConsultTime, "dd/MM/yyyy hh:mm:ss tt")
                    Else
                        MRDPatientAnalysisDto.ConsultTime = Nothing
                    End If
                    MRDPatientAnalysisDto.PT_NO = CType(grdCharout.Rows(i).FindControl("hidPtno"), HtmlInputHidden).Value.Trim()
                    MRDPatientAnalysisDto.VSC_SLNO = CType(grdCharout.Rows(i).FindControl("hidVscSlno"), HtmlInputHidden).Value.Trim()
                    MRDPatientAnalysisDto.DO_CODE = CType(grdCharout.Rows(i).FindControl("hidDocCode"), HtmlInputHidden).Value.Trim()
                    MRDPatientAnalysisDto.CHC_TYPE = CType(grdCharout.Rows(i).FindControl("hidChcType"), HtmlInputHidden).Value.Trim()
                    Dim chtOutDate As DateTime
                    ' The chart-out value is parsed without seconds, unlike the two times above.
                    GenFn.ConvertToDate(CType(grdCharout.Rows(i).FindControl("hidCharout"), HtmlInputHidden).Value.Trim(), chtOutDate, "dd/MM/yyyy hh:mm tt")
                    MRDPatientAnalysisDto.ChdOutDate = chtOutDate
                    lstMRDPatientAnalysis.Add(MRDPatientAnalysisDto)

                End If
            Next
            ' If no row qualified, nothing is sent and the user is asked to enter a time. When the
            ' business layer returns False, no message is shown. The function returns False only
            ' after an exception.
            If lstMRDPatientAnalysis.Count <> 0 Then
                If objChartmovementBLL.SavePatientAnalysis(lstMRDPatientAnalysis) Then
                    GenFn.RunScript(Me, "ShowError('Info','Data Saved Successfully');", True)
                    ' Rebinding reloads the rows with their saved state, replacing the hidden
                    ' values just posted.
                    fillchartoutlist()
                End If
            Else
                RunScript("ShowError('Error','Please enter the time');")
            End If
            Return True
        Catch ex As Exception
            GenFn.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            Return False
        End Try
    End Function

End Class
