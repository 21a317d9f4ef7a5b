''' <summary>
''' Appends a reported failure, with its time, to today's error log: the file that
''' cTools.ReadInText("Error") reads, in the folder that the appSettings Error value names.
''' </summary>
Public Class ErrHandler
    Public Shared Sub WriteError(ByVal errorMessage As String)
        Dim sFolder As String = System.Web.HttpContext.Current.Server.MapPath("") & System.Configuration.ConfigurationManager.AppSettings("Error")
        System.IO.Directory.CreateDirectory(sFolder)
        Using sw As New System.IO.StreamWriter(sFolder & Date.Today.ToString("yyyy-MM-dd") & ".txt", True)
            sw.WriteLine(DateTime.Now.ToString() & " - " & errorMessage)
        End Using
    End Sub
End Class
