Imports System.Configuration
Imports System.Web
Imports Mono.Data.Sqlite

Namespace Passwordstate

    Public Class Common

        ''' <summary>
        ''' Sends a request without a signed-on user to the sign-in page, which returns to Path
        ''' afterwards, and ends the response.
        ''' </summary>
        Public Shared Sub QuerySessionStatus(ByVal Path As String)

            If CStr(HttpContext.Current.Session("UserID")) = "" Then
                HttpContext.Current.Response.Redirect("/logon.aspx?ReturnUrl=" + HttpUtility.UrlEncode(Path), True)
            End If

        End Sub

        ''' <summary>
        ''' A style element with the site's custom CSS from the system settings, or "" when none is
        ''' stored.
        ''' </summary>
        Public Shared Function ReturnCSSStyling() As String

            Dim dt As DataTable = QueryData("SELECT CustomCSS FROM SystemSettings")
            If dt.Rows.Count = 0 OrElse dt.Rows(0)("CustomCSS").ToString() = "" Then
                Return ""
            End If
            Return "<style type=""text/css"">" + dt.Rows(0)("CustomCSS").ToString() + "</style>"

        End Function

        ''' <summary>
        ''' Runs one SQL statement on the site's database, with the values bound in order as @p0,
        ''' @p1 and so on, and returns the rows it gives.
        ''' </summary>
        Friend Shared Function QueryData(ByVal Sql As String, ByVal ParamArray Values() As Object) As DataTable

            Using connection As New SqliteConnection(ConfigurationManager.ConnectionStrings("Security").ConnectionString)
                Using command As New SqliteCommand(Sql, connection)
                    For i As Integer = 0 To Values.Length - 1
                        command.Parameters.AddWithValue("@p" + i.ToString(), Values(i))
                    Next
                    connection.Open()
                    Dim dt As New DataTable
                    Using reader As SqliteDataReader = command.ExecuteReader()
                        dt.Load(reader)
                    End Using
                    Return dt
                End Using
            End Using

        End Function

    End Class

End Namespace
