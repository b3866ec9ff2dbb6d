Namespace Cylaza.Sysatro.CAS.Core

    ''' <summary>
    ''' Helpers the pages share: the session check, the error log and client scripts.
    ''' </summary>
    Public Class GenFunction

        ''' <summary>
        ''' Throws when the request has no session state.
        ''' </summary>
        Public Sub CheckSession()
            If HttpContext.Current.Session Is Nothing Then
                Throw New InvalidOperationException("The request has no session.")
            End If
        End Sub

        ''' <summary>
        ''' Appends one dated entry to App_Data/ErrorLog.txt under the web root.
        ''' </summary>
        Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal strDetail1 As String, ByVal strDetail2 As String)
            Dim logFolder As String = Path.Combine(HttpRuntime.AppDomainAppPath, "App_Data")
            Directory.CreateDirectory(logFolder)
            Dim entry As String = String.Join(" ", DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture),
                                              message, strDetail1, strDetail2).TrimEnd() & Environment.NewLine
            If ex IsNot Nothing Then
                entry &= ex.ToString() & Environment.NewLine
            End If
            File.AppendAllText(Path.Combine(logFolder, "ErrorLog.txt"), entry)
        End Sub

        ''' <summary>
        ''' Runs the script when the page arrives in the browser. With isAjax, the script goes through
        ''' the ScriptManager, so it also runs after a partial postback. Each script ends its own
        ''' statement, since the startup scripts are written back to back.
        ''' </summary>
        Public Sub RunScript(ByVal page As Page, ByVal script As String, ByVal isAjax As Boolean)
            script &= ";"
            If isAjax Then
                ScriptManager.RegisterStartupScript(page, page.GetType(), script, script, True)
            Else
                page.ClientScript.RegisterStartupScript(page.GetType(), script, script, True)
            End If
        End Sub

        Public Function GetDateString(ByVal value As Date, ByVal format As String) As String
            Return value.ToString(format, CultureInfo.InvariantCulture)
        End Function

    End Class

End Namespace
