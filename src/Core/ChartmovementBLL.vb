Imports System
Imports System.Collections.Generic
Imports System.Configuration
Imports System.Data
Imports Cylaza.Mediware.CAS.Domain
Imports Npgsql

Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>
    ''' Chart movement: the doctors, the chart-outs of a date range and their reported and consulted
    ''' times, on the PostgreSQL database named by the MRD connection string.
    ''' </summary>
    Public Class ChartmovementBLL

        ' Times are returned as the text that the page shows and parses back on Save.
        Private Const CharoutSql As String =
            "SELECT to_char(c.chd_out, 'DD/MM/YYYY HH12:MI AM') AS ""CHD_OUT"", c.pt_no AS ""PTNO"", p.pt_name AS ""PTNAME""," &
            " p.ptc_desc AS ""PTC_DESC"", d.doc_name AS ""REQBY"", c.chd_session AS ""SESION"", c.vsc_slno AS ""VSC_SLNO""," &
            " c.chc_type AS ""CHC_TYPE"", c.do_code AS ""DO_CODE""," &
            " to_char(c.chd_ptreportedtime, 'DD/MM/YYYY HH12:MI:SS AM') AS ""CHD_PTREPORTEDTIME""," &
            " to_char(c.chd_ptconsulttime, 'DD/MM/YYYY HH12:MI:SS AM') AS ""CHD_PTCONSULTTIME""," &
            " CASE WHEN c.chd_ptreportedtime IS NULL AND c.chd_ptconsulttime IS NULL THEN '' ELSE 'E' END AS ""Saved""" &
            " FROM chart_out c JOIN patient p ON p.pt_no = c.pt_no JOIN doctor d ON d.do_code = c.do_code" &
            " WHERE c.chd_out >= @fromDate AND c.chd_out < @toDate AND (@doctorCode = '' OR c.do_code = @doctorCode)" &
            " ORDER BY c.chd_out"

        Private Const SaveSql As String =
            "UPDATE chart_out SET chd_ptreportedtime = @reportTime, chd_ptconsulttime = @consultTime" &
            " WHERE pt_no = @ptNo AND vsc_slno = @vscSlno AND do_code = @doCode AND chc_type = @chcType" &
            " AND date_trunc('minute', chd_out) = @chdOut"

        Private ReadOnly Property ConnectionString As String
            Get
                Return ConfigurationManager.ConnectionStrings("MRD").ConnectionString
            End Get
        End Property

        ''' <summary>Every doctor: Do_Code and Doc_Name, by name.</summary>
        Public Function FillDoctor() As DataTable
            Return Fill("SELECT do_code AS ""Do_Code"", doc_name AS ""Doc_Name"" FROM doctor ORDER BY doc_name")
        End Function

        ''' <summary>
        ''' The chart-outs of the days fromDate through toDate, of one doctor, or of every doctor when
        ''' doctorCode is "", by chart-out time.
        ''' </summary>
        Public Function GetPatientCharout(ByVal fromDate As Date, ByVal toDate As Date, ByVal doctorCode As String) As DataTable
            Return Fill(CharoutSql,
                        New NpgsqlParameter("fromDate", fromDate.Date),
                        New NpgsqlParameter("toDate", toDate.Date.AddDays(1)),
                        New NpgsqlParameter("doctorCode", doctorCode))
        End Function

        ''' <summary>
        ''' Stores each item's reported and consulted times on its chart-out row, in one transaction;
        ''' a time left Nothing is stored as NULL.
        ''' </summary>
        Public Function SavePatientAnalysis(ByVal lstMRDPatientAnalysis As List(Of MRDPatientAnalysisDto)) As Boolean
            Using connection As New NpgsqlConnection(ConnectionString)
                connection.Open()
                Using transaction As NpgsqlTransaction = connection.BeginTransaction()
                    For Each item As MRDPatientAnalysisDto In lstMRDPatientAnalysis
                        Using command As New NpgsqlCommand(SaveSql, connection, transaction)
                            command.Parameters.AddWithValue("reportTime", TimeOrNull(item.ReportTime))
                            command.Parameters.AddWithValue("consultTime", TimeOrNull(item.ConsultTime))
                            command.Parameters.AddWithValue("ptNo", item.PT_NO)
                            command.Parameters.AddWithValue("vscSlno", item.VSC_SLNO)
                            command.Parameters.AddWithValue("doCode", item.DO_CODE)
                            command.Parameters.AddWithValue("chcType", item.CHC_TYPE)
                            command.Parameters.AddWithValue("chdOut", item.ChdOutDate)
                            command.ExecuteNonQuery()
                        End Using
                    Next
                    transaction.Commit()
                End Using
            End Using
            Return True
        End Function

        Private Shared Function TimeOrNull(ByVal value As Date) As Object
            If value = Nothing Then
                Return DBNull.Value
            End If
            Return value
        End Function

        Private Function Fill(ByVal sql As String, ByVal ParamArray parameters() As NpgsqlParameter) As DataTable
            Dim table As New DataTable
            Using adapter As New NpgsqlDataAdapter(sql, ConnectionString)
                adapter.SelectCommand.Parameters.AddRange(parameters)
                adapter.Fill(table)
            End Using
            Return table
        End Function

    End Class

End Namespace
