Namespace Cylaza.Sysatro.CAS.Core

    ''' <summary>
    ''' Helpers shared by the pages: the session check, date formatting, the error log and
    ''' client scripts.
    ''' </summary>
    Public Class GenFunction

        ''' <summary>
        ''' Sends a request whose session holds no store counter to the sign-in page and ends it.
        ''' </summary>
        Public Sub CheckSession()
            Dim _context As HttpContext = HttpContext.Current
            If Convert.ToString(_context.Session("StoreCounter")) = "" Then
                _context.Response.Redirect("~/Login.aspx", True)
            End If
        End Sub

        ''' <summary>
        ''' Formats the date with the invariant culture, so "dd/MM/yyyy" always gives slashes.
        ''' </summary>
        Public Function GetDateString(ByVal dateValue As Date, ByVal format As String) As String
            Return dateValue.ToString(format, CultureInfo.InvariantCulture)
        End Function

        ''' <summary>
        ''' Appends a dated line with the message, the page and user when given, and the exception
        ''' to App_Data/ErrorLog.txt.
        ''' </summary>
        Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal pageName As String, ByVal userName As String)
            Dim _folder As String = Path.Combine(HttpRuntime.AppDomainAppPath, "App_Data")
            Directory.CreateDirectory(_folder)
            File.AppendAllText(Path.Combine(_folder, "ErrorLog.txt"), DateTime.Now.ToString("dd/MM/yyyy HH:mm:ss", CultureInfo.InvariantCulture) & " " & message & " " & pageName & " " & userName & Environment.NewLine & Convert.ToString(ex) & Environment.NewLine)
        End Sub

        ''' <summary>
        ''' Registers the script through the ScriptManager, so that it runs after a full or a
        ''' partial postback. With scriptTagsIncluded False the script is plain code and the
        ''' ScriptManager wraps it in script tags.
        ''' </summary>
        Public Sub RunScript(ByVal page As Page, ByVal script As String, ByVal scriptTagsIncluded As Boolean)
            ScriptManager.RegisterStartupScript(page, page.GetType(), Guid.NewGuid().ToString(), script, Not scriptTagsIncluded)
        End Sub

    End Class

End Namespace
