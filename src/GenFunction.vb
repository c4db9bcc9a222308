Imports System.Globalization
Imports System.Web.UI

''' <summary>
''' Date conversion, client script and log helpers shared by the pages.
''' </summary>
Public Class GenFunction

    Public Function ConvertToDate(ByVal text As String, ByRef value As Date, ByVal format As String) As Boolean
        Return Date.TryParseExact(text, format, CultureInfo.InvariantCulture, DateTimeStyles.None, value)
    End Function

    ''' <summary>
    ''' Formats a Date, a date text or a data-row value; a value that is no date gives "".
    ''' </summary>
    Public Function GetDateString(ByVal value As Object, ByVal format As String) As String
        Dim parsed As Date
        If TypeOf value Is Date Then Return CDate(value).ToString(format, CultureInfo.InvariantCulture)
        If Date.TryParse(Convert.ToString(value), CultureInfo.InvariantCulture, DateTimeStyles.None, parsed) Then Return parsed.ToString(format, CultureInfo.InvariantCulture)
        Return ""
    End Function

    ''' <summary>
    ''' Registers the script through the ScriptManager, so that it runs after full and partial
    ''' postbacks: as a startup script when IsStartup is True, else as a client script block.
    ''' </summary>
    Public Sub RunScript(ByVal page As Page, ByVal script As String, ByVal IsStartup As Boolean)
        If IsStartup Then
            ScriptManager.RegisterStartupScript(page, page.GetType(), script, script, True)
        Else
            ScriptManager.RegisterClientScriptBlock(page, page.GetType(), script, script, True)
        End If
    End Sub

    Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal source As String, ByVal user As String)
        Dim folder As String = Web.Hosting.HostingEnvironment.MapPath("~/App_Data")
        IO.Directory.CreateDirectory(folder)
        IO.File.AppendAllText(IO.Path.Combine(folder, "Log.txt"), Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & message & " " & source & " " & user & vbCrLf & ex.ToString() & vbCrLf)
    End Sub

End Class
