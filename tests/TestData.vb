Imports System
Imports System.Configuration
Imports Npgsql

''' <summary>
''' The tests' own rows: doctors TD1 and TD2, patients TP1 to TP3 and their chart-outs, made anew
''' for each test and removed after it.
''' </summary>
Public Module TestData

    Public Sub Reset()
        Execute("DELETE FROM chart_out WHERE pt_no LIKE 'TP%' OR do_code LIKE 'TD%';" &
                " DELETE FROM patient WHERE pt_no LIKE 'TP%'; DELETE FROM doctor WHERE do_code LIKE 'TD%'")
    End Sub

    Public Sub AddPeople()
        Execute("INSERT INTO doctor VALUES ('TD1', 'Test Doctor One'), ('TD2', 'Test Doctor Two');" &
                " INSERT INTO patient VALUES ('TP1', 'Test Patient One', 'General'), ('TP2', 'Test Patient Two', 'Staff')," &
                " ('TP3', 'Test Patient Three', 'General')")
    End Sub

    ''' <summary>A chart-out of type OP; reported and consulted are Nothing for NULL.</summary>
    Public Sub AddChartOut(ByVal ptNo As String, ByVal vscSlno As String, ByVal doCode As String, ByVal chdOut As Date,
                           Optional ByVal reported As Object = Nothing, Optional ByVal consulted As Object = Nothing)
        Execute("INSERT INTO chart_out VALUES (@p0, @p1, @p2, 'OP', @p3, 'Morning', @p4, @p5)",
                ptNo, vscSlno, doCode, chdOut, If(reported, DBNull.Value), If(consulted, DBNull.Value))
    End Sub

    ''' <summary>The first column of the first row; values are @p0, @p1, ...</summary>
    Public Function Scalar(ByVal sql As String, ByVal ParamArray values() As Object) As Object
        Using connection As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("MRD").ConnectionString)
            connection.Open()
            Using command As New NpgsqlCommand(sql, connection)
                For i As Integer = 0 To values.Length - 1
                    command.Parameters.AddWithValue("p" & i, values(i))
                Next
                Return command.ExecuteScalar()
            End Using
        End Using
    End Function

    Public Sub Execute(ByVal sql As String, ByVal ParamArray values() As Object)
        Scalar(sql, values)
    End Sub

End Module

''' <summary>A test class whose tests each run on the tests' own rows, made anew and removed after.</summary>
Public MustInherit Class OwnRowsTest
    Implements IDisposable

    Protected Shared ReadOnly Day As New Date(2001, 3, 10)

    Public Sub New()
        TestData.Reset()
        TestData.AddPeople()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        TestData.Reset()
    End Sub

End Class
