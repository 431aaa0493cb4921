Imports System.Collections.Specialized
Imports System.Configuration
Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions

''' <summary>
''' Opens the page as start.sh serves it and posts its form back as a browser does: every input
''' and the Doctor list's choice, with the event target and the fields given.
''' </summary>
Public Class PageClient

    Public Shared ReadOnly Url As String = ConfigurationManager.AppSettings("PageUrl")

    ''' <summary>The last answer: the whole page, or an UpdatePanel delta.</summary>
    Public Property Html As String

    Public Function Open() As String
        Using client As New WebClient With {.Encoding = Encoding.UTF8}
            Html = client.DownloadString(Url)
        End Using
        Return Html
    End Function

    ''' <summary>Posts the form; fields are name, value pairs. asyncPanel makes it an UpdatePanel postback.</summary>
    Public Function Post(ByVal eventTarget As String, ByVal fields() As String, Optional ByVal asyncPanel As String = Nothing) As String
        Dim form As New NameValueCollection
        For Each input As Match In Regex.Matches(Html, "<input ([^>]*)>")
            Dim name As String = Attribute(input.Value, "name")
            If name <> "" AndAlso Attribute(input.Value, "type") <> "button" Then form(name) = Attribute(input.Value, "value")
        Next
        form("ddlSearch") = Regex.Match(Html, "<option selected=""selected"" value=""([^""]*)""").Groups(1).Value
        form("__EVENTTARGET") = eventTarget
        For i As Integer = 0 To fields.Length - 1 Step 2
            form(fields(i)) = fields(i + 1)
        Next
        Using client As New WebClient With {.Encoding = Encoding.UTF8}
            If asyncPanel IsNot Nothing Then
                form("script1") = asyncPanel & "|" & eventTarget
                form("__ASYNCPOST") = "true"
                client.Headers("X-MicrosoftAjax") = "Delta=true"
            End If
            Html = Encoding.UTF8.GetString(client.UploadValues(Url, form))
        End Using
        Return Html
    End Function

    ''' <summary>The Patient IDs that the grid lists, in order.</summary>
    Public Function Patients() As String()
        Return Regex.Matches(Html, "name=""grdCharout\$ctl\d+\$hidPtno""[^>]*value=""([^""]*)""").Cast(Of Match)().Select(Function(m) m.Groups(1).Value).ToArray()
    End Function

    ''' <summary>The form name of a grid field in the row of a patient, such as grdCharout$ctl02$hidReport.</summary>
    Public Function RowField(ByVal ptNo As String, ByVal field As String) As String
        Dim row As String = Regex.Match(Html, "name=""(grdCharout\$ctl\d+\$)hidPtno""[^>]*value=""" & ptNo & """").Groups(1).Value
        Return row & field
    End Function

    ''' <summary>The value of the input named name in the last answer.</summary>
    Public Function Value(ByVal name As String) As String
        Dim input As Match = Regex.Match(Html, "<input [^>]*name=""" & Regex.Escape(name) & """[^>]*>")
        Return Attribute(input.Value, "value")
    End Function

    Private Shared Function Attribute(ByVal tag As String, ByVal name As String) As String
        Return WebUtility.HtmlDecode(Regex.Match(tag, "\s" & name & "=""([^""]*)""").Groups(1).Value)
    End Function

End Class
