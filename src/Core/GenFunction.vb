Namespace Cylaza.Mediware.CAS.Core

    ' Functions shared by the pages: client scripts, dates and the log file
    Public Class GenFunction

        Public Enum enumItemCancel
            C ' cancelled
            I ' in force
        End Enum

        Public Enum enumListOperation
            AddRow
            EditRow
            DeleteRow
            ClearTxt
        End Enum

        Public Enum enumDefaultValue
            NIL
        End Enum

        Public Enum enumTextBoxVisible
            Y
            N
        End Enum

        Public Enum enumPageState
            I ' new entry
            E ' editing a saved entry
        End Enum

        ' Runs the script in the browser after this request, full or partial postback alike, in the order of the calls,
        ' once the document is ready when bOnReady is set
        Public Sub RunScript(ByVal objPage As Page, ByVal sScript As String, ByVal bOnReady As Boolean)
            If bOnReady Then
                sScript = "$(function () { " & sScript & " });"
            End If
            ScriptManager.RegisterStartupScript(objPage, objPage.GetType(), Guid.NewGuid().ToString(), sScript & ";" & vbCrLf, True)
        End Sub

        ' Reads sDate in the format sFormat; text that does not fit throws a FormatException
        Public Sub ConvertToDate(ByVal sDate As String, ByRef dtDate As Date, ByVal sFormat As String)
            dtDate = Date.ParseExact(sDate, sFormat, CultureInfo.InvariantCulture)
        End Sub

        Public Function GetDateString(ByVal dtDate As Date, ByVal sFormat As String) As String
            Return dtDate.ToString(sFormat, CultureInfo.InvariantCulture)
        End Function

        ' Appends the message and the exception to the day's log file in the folder of the setting LogFolder
        Public Sub AddToLogFile(ByVal sMessage As String, ByVal ex As Exception, ByVal sUserCode As String, ByVal sPageName As String)
            Dim sFolder As String = HttpContext.Current.Server.MapPath(ConfigurationManager.AppSettings("LogFolder"))
            Directory.CreateDirectory(sFolder)
            File.AppendAllText(Path.Combine(sFolder, Date.Now.ToString("yyyyMMdd") & ".log"),
                               Date.Now.ToString("dd/MM/yyyy HH:mm:ss") & " " & sUserCode & " " & sPageName & " " & sMessage & vbCrLf & ex.ToString() & vbCrLf)
        End Sub

    End Class

End Namespace
