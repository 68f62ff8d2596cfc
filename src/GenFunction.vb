Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Web
Imports System.Web.UI

''' <summary>
''' Helpers the hospital pages share: the sign-in check, client scripts, the site's log file, date
''' text and the FTP store of patient images.
''' </summary>
Public Class GenFunction

    ''' <summary>
    ''' Sends a request with no signed-in user in Session to the sign-in page, which returns to the
    ''' page asked for once the user has signed in.
    ''' </summary>
    Public Sub CheckSession()
        Dim context As HttpContext = HttpContext.Current
        If Convert.ToString(context.Session("UserCode")) = "" Then
            context.Response.Redirect("~/Login.aspx?ReturnUrl=" & HttpUtility.UrlEncode(context.Request.RawUrl), True)
        End If
    End Sub

    Public Sub RunScript(ByVal page As Page, ByVal script As String, Optional ByVal addScriptTag As Boolean = False)
        If addScriptTag Then
            script = "$(document).ready(function() {   " & script & "});"
        End If
        ScriptManager.RegisterClientScriptBlock(page, page.GetType(), Guid.NewGuid().ToString(), script, True)
    End Sub

    ''' <summary>
    ''' Appends the message, with the exception and the two extra notes when given, to
    ''' App_Data/Logs/yyyyMMdd.log under the site root.
    ''' </summary>
    Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal note1 As String, ByVal note2 As String)
        Dim folder As String = Path.Combine(HttpRuntime.AppDomainAppPath, "App_Data", "Logs")
        Directory.CreateDirectory(folder)
        Dim text As String = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & " " & message
        If ex IsNot Nothing Then text &= Environment.NewLine & ex.ToString()
        If note1 <> "" Then text &= Environment.NewLine & note1
        If note2 <> "" Then text &= Environment.NewLine & note2
        SyncLock GetType(GenFunction)
            File.AppendAllText(Path.Combine(folder, DateTime.Now.ToString("yyyyMMdd", CultureInfo.InvariantCulture) & ".log"), text & Environment.NewLine)
        End SyncLock
    End Sub

    ''' <summary>
    ''' Reads text in exactly the given format. Returns False, leaving the date as it was, when the
    ''' text does not match.
    ''' </summary>
    Public Function ConvertToDate(ByVal text As String, ByRef value As Date, ByVal format As String) As Boolean
        Dim parsed As Date
        If Date.TryParseExact(text, format, CultureInfo.InvariantCulture, DateTimeStyles.None, parsed) Then
            value = parsed
            Return True
        End If
        Return False
    End Function

    Public Function GetDateString(ByVal value As Object, ByVal format As String) As String
        If value Is Nothing OrElse IsDBNull(value) Then Return ""
        Return CDate(value).ToString(format, CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Makes each missing folder of the path on the FTP server at ftpRoot. Returns False when one
    ''' can neither be made nor listed.
    ''' </summary>
    Public Function FtpCreateFolder(ByVal ftpRoot As String, ByVal userName As String, ByVal password As String, ByVal folderPath As String) As Boolean
        Dim current As String = ftpRoot.TrimEnd("/"c)
        For Each part As String In folderPath.Split(New Char() {"/"c}, StringSplitOptions.RemoveEmptyEntries)
            current &= "/" & part
            If Not FtpRequest(current, WebRequestMethods.Ftp.MakeDirectory, userName, password, Nothing) AndAlso
               Not FtpRequest(current & "/", WebRequestMethods.Ftp.ListDirectory, userName, password, Nothing) Then
                Return False
            End If
        Next
        Return True
    End Function

    Public Function FtpUploadFile(ByVal data As Byte(), ByVal fileUrl As String, ByVal userName As String, ByVal password As String) As Boolean
        Return FtpRequest(fileUrl, WebRequestMethods.Ftp.UploadFile, userName, password, data)
    End Function

    Private Function FtpRequest(ByVal url As String, ByVal method As String, ByVal userName As String, ByVal password As String, ByVal data As Byte()) As Boolean
        Try
            Dim request As FtpWebRequest = CType(WebRequest.Create(url), FtpWebRequest)
            request.Method = method
            request.Credentials = New NetworkCredential(userName, password)
            request.UsePassive = True
            request.KeepAlive = False
            If data IsNot Nothing Then
                request.ContentLength = data.Length
                Using stream As Stream = request.GetRequestStream()
                    stream.Write(data, 0, data.Length)
                End Using
            End If
            Using response As FtpWebResponse = CType(request.GetResponse(), FtpWebResponse)
                Return True
            End Using
        Catch ex As WebException
            Return False
        End Try
    End Function

End Class
