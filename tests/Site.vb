Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Web

''' <summary>
''' A browser session on the started site: signs in through the sign-in stand-in, opens the page,
''' posts its form back as a browser would (every field as the last page shows it, changed where
''' the test says), and calls page methods.
''' </summary>
Public Class Site
    ''' <summary>
    ''' Every request goes to this local address, and redirect targets in Location are joined onto
    ''' it.
    ''' </summary>
    Public Const Root As String = "http://127.0.0.1:8080"
    Public Const PagePath As String = "/EMR/OperationNotes.aspx"
    ''' <summary>
    ''' One container per Site, handed to every request, so the sign-in cookie carries over to later
    ''' page opens, postbacks and method calls.
    ''' </summary>
    Private ReadOnly cookies As New CookieContainer()
    Public Property Body As String = ""
    Public Property Url As String = ""
    ''' <summary>
    ''' Read overwrites this after every response, and it is Nothing when the response has no
    ''' Location header.
    ''' </summary>
    Public Property Location As String

    Public Shared Function SignedIn(Optional ByVal hoCode As String = "H1") As Site
        Dim s As New Site()
        ' Signing in is a form POST, so Send follows the redirect that comes back, and the session
        ' cookie is stored on the way.
        s.Send(Root & "/Login.aspx", "UserCode=U1&UserName=Tester&HoCode=" & hoCode & "&ReturnUrl=/")
        Return s
    End Function

    Public Function Open(ByVal query As String) As String
        ' Url is kept so that PostBack posts to the same address, query included.
        Url = Root & PagePath & "?" & query
        Body = Send(Url, Nothing)
        Return Body
    End Function

    ''' <summary>Posts the form back with the event target and the fields given (Nothing drops a field).</summary>
    Public Function PostBack(ByVal eventTarget As String, ParamArray ByVal changes() As String) As String
        ' Begins with the fields of the last page, so view state and every value the page rendered
        ' go back unchanged unless listed in changes.
        Dim fields As Dictionary(Of String, String) = FormFields(Body)
        fields("__EVENTTARGET") = eventTarget
        fields("__EVENTARGUMENT") = ""
        ' changes is read in name/value pairs, and a trailing odd name is ignored; ("BtnSave",
        ' "X", "on") sets X to "on".
        For i As Integer = 0 To changes.Length - 2 Step 2
            If changes(i + 1) Is Nothing Then fields.Remove(changes(i)) Else fields(changes(i)) = changes(i + 1)
        Next
        Dim data As String = String.Join("&", fields.Select(Function(f) HttpUtility.UrlEncode(f.Key) & "=" & HttpUtility.UrlEncode(f.Value)))
        ' A postback that answers with a redirect is followed with a GET, so Body becomes the page
        ' it lands on.
        Body = Send(Url, data)
        Return Body
    End Function

    ''' <summary>Calls a page method with a JSON body; returns the JSON answer.</summary>
    Public Function CallMethod(ByVal name As String, ByVal json As String) As String
        ' Page methods are addressed as the page path plus "/" and the method name, and they go
        ' through the same cookies as the page.
        Dim request As HttpWebRequest = NewRequest(Root & PagePath & "/" & name)
        request.Method = "POST"
        request.ContentType = "application/json; charset=utf-8"
        Return Read(request, Encoding.UTF8.GetBytes(json))
    End Function

    Private Function NewRequest(ByVal address As String) As HttpWebRequest
        Dim request As HttpWebRequest = CType(WebRequest.Create(address), HttpWebRequest)
        request.CookieContainer = cookies
        ' Redirects are turned off so Send can see Location and choose whether to follow it.
        request.AllowAutoRedirect = False
        request.Timeout = 120000
        ' Turned off so the body goes in the same request rather than waiting for a 100 Continue
        ' answer first.
        request.ServicePoint.Expect100Continue = False
        Return request
    End Function

    Private Function Send(ByVal address As String, ByVal form As String) As String
        Dim request As HttpWebRequest = NewRequest(address)
        If form IsNot Nothing Then
            request.Method = "POST"
            request.ContentType = "application/x-www-form-urlencoded"
        End If
        Dim answer As String = Read(request, If(form Is Nothing, Nothing, Encoding.UTF8.GetBytes(form)))
        ' Only POST answers are followed, with a GET on the redirect target, and this repeats
        ' while each answer keeps redirecting; GET answers come back as they are, with Location
        ' left for the caller.
        If Location IsNot Nothing AndAlso form IsNot Nothing Then Return Send(Root & Location, Nothing)
        Return answer
    End Function

    ''' <summary>
    ''' Writes the body if there is one, then returns the response text whatever its status code.
    ''' </summary>
    Private Function Read(ByVal request As HttpWebRequest, ByVal data As Byte()) As String
        If data IsNot Nothing Then
            Using stream = request.GetRequestStream()
                stream.Write(data, 0, data.Length)
            End Using
        End If
        Dim response As HttpWebResponse
        Try
            response = CType(request.GetResponse(), HttpWebResponse)
        Catch ex As WebException When ex.Response IsNot Nothing
            response = CType(ex.Response, HttpWebResponse)
        End Try
        Using response
            Location = response.Headers("Location")
            Using reader As New IO.StreamReader(response.GetResponseStream())
                Return reader.ReadToEnd()
            End Using
        End Using
    End Function

    ' ---- Reading the page as a browser would ----

    Private Shared ReadOnly TagPattern As New Regex("<(input)\b([^>]*)>|<(select|textarea)\b([^>]*)>(.*?)</\3>", RegexOptions.Singleline Or RegexOptions.IgnoreCase Or RegexOptions.Compiled)
    ''' <summary>
    ''' Only name="value" and name='value' pairs are captured, so an attribute counts as present
    ''' only when it is written with a quoted value.
    ''' </summary>
    Private Shared ReadOnly AttributePattern As New Regex("([\w:-]+)\s*=\s*(?:""([^""]*)""|'([^']*)')", RegexOptions.Singleline)

    Public Shared Function Attributes(ByVal tag As String) As Dictionary(Of String, String)
        ' Attribute names are compared without case, and a repeated attribute keeps its last
        ' value.
        Dim result As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        For Each m As Match In AttributePattern.Matches(tag)
            result(m.Groups(1).Value) = HttpUtility.HtmlDecode(If(m.Groups(2).Success, m.Groups(2).Value, m.Groups(3).Value))
        Next
        Return result
    End Function

    ''' <summary>The fields a browser posts: inputs (checked ones only for boxes), selects and text areas.</summary>
    Public Shared Function FormFields(ByVal html As String) As Dictionary(Of String, String)
        Dim fields As New Dictionary(Of String, String)
        For Each m As Match In TagPattern.Matches(html)
            Dim a = Attributes(m.Groups(2).Value & m.Groups(4).Value)
            If Not a.ContainsKey("name") OrElse a.ContainsKey("disabled") Then Continue For
            Select Case (m.Groups(1).Value & m.Groups(3).Value).ToLower()
                Case "input"
                    Dim type As String = If(a.ContainsKey("type"), a("type").ToLower(), "text")
                    ' Buttons are never posted here; a test that needs one passes it as an event
                    ' target or as a change.
                    If type = "button" OrElse type = "submit" OrElse type = "image" Then Continue For
                    If (type = "checkbox" OrElse type = "radio") AndAlso Not a.ContainsKey("checked") Then Continue For
                    ' A ticked box with no value attribute posts "on", as a browser does.
                    fields(a("name")) = If(a.ContainsKey("value"), a("value"), If(type = "checkbox", "on", ""))
                Case "select"
                    ' The selected option's value is found whichever attribute comes first; with
                    ' no option marked selected the field is "".
                    Dim selected = Regex.Match(m.Groups(5).Value, "<option[^>]*selected[^>]*value=""([^""]*)""|<option[^>]*value=""([^""]*)""[^>]*selected")
                    fields(a("name")) = If(selected.Success, HttpUtility.HtmlDecode(selected.Groups(1).Value & selected.Groups(2).Value), "")
                Case Else
                    ' Leading CR and LF are trimmed from a textarea, as a browser drops the line
                    ' break that follows the opening tag.
                    fields(a("name")) = HttpUtility.HtmlDecode(m.Groups(5).Value.TrimStart(ChrW(13), ChrW(10)))
            End Select
        Next
        Return fields
    End Function

    ''' <summary>The value the page shows in the field with this name ("" when absent).</summary>
    Public Function Field(ByVal name As String) As String
        Dim fields = FormFields(Body)
        Return If(fields.ContainsKey(name), fields(name), Nothing)
    End Function

    ''' <summary>The option texts of the select with this id.</summary>
    Public Function Options(ByVal id As String) As List(Of String)
        ' The id goes into the pattern as written, and a select that is not found gives an empty
        ' list.
        Dim m = Regex.Match(Body, "<select[^>]*id=""" & id & """[^>]*>(.*?)</select>", RegexOptions.Singleline)
        ' Only options whose text has no nested tags are counted, and the texts are HTML-decoded.
        Return Regex.Matches(m.Groups(1).Value, "<option[^>]*>([^<]*)</option>").Cast(Of Match)().Select(Function(o) HttpUtility.HtmlDecode(o.Groups(1).Value)).ToList()
    End Function

    ''' <summary>The field names of a repeater's rows whose name ends with the suffix, in order.</summary>
    Public Function RowValues(ByVal repeater As String, ByVal suffix As String) As List(Of String)
        ' Matches the posted names of repeater rows, such as "Rpt$ctl01$hidSurno", in page order;
        ' unticked boxes are absent from the result.
        Return FormFields(Body).Where(Function(f) f.Key.StartsWith(repeater & "$") AndAlso f.Key.EndsWith("$" & suffix)).Select(Function(f) f.Value).ToList()
    End Function

    ''' <summary>The texts of a repeater's labels with this id, in order.</summary>
    Public Function Labels(ByVal repeater As String, ByVal id As String) As List(Of String)
        ' Label ids look like "rptSurgeon_ctl01_lblSurgeon", with an optional numeric suffix at
        ' the end.
        Return Regex.Matches(Body, "<span id=""" & repeater & "_\w+_" & id & "(_\d+)?""[^>]*>([^<]*)</span>").Cast(Of Match)().Select(Function(o) HttpUtility.HtmlDecode(o.Groups(2).Value)).ToList()
    End Function
End Class
