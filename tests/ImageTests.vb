Imports System.Drawing
Imports System.Net
Imports System.Text.RegularExpressions

''' <summary>Template and patient images, drawn images saved by FTP, and SetImage.</summary>
Public Class ImageTests

    ''' <summary>
    ''' Files are uploaded through this FTP root. Web is the HTTP address the same store is read
    ''' back from, so a file put at Ftp &amp; "/x" is expected at Web &amp; "/x".
    ''' </summary>
    Private Const Ftp As String = "ftp://127.0.0.1:2121"
    Private Const Web As String = "http://127.0.0.1:8080/PatientImages"
    ''' <summary>
    ''' Each test instance gets a new doctor, department and patient code, so its rows and files
    ''' stay apart from other tests'. doctor(0) is the doctor's code and doctor(1) the department's.
    ''' </summary>
    Private ReadOnly doctor As String() = NewDoctor()
    Private ReadOnly pt As String = NewCode("P")

    ''' <summary>A PNG of the size given, in one colour.</summary>
    Private Shared Function Png(ByVal width As Integer, ByVal height As Integer) As Byte()
        ' The bitmap and the stream are disposed together. The image is drawn in one colour, so
        ' the bytes depend only on width and height.
        Using bitmap As New Bitmap(width, height), stream As New IO.MemoryStream()
            Using g As Graphics = Graphics.FromImage(bitmap)
                g.Clear(Color.SteelBlue)
            End Using
            ' The bytes are taken only after Save has finished. Tests compare a downloaded file
            ' with a second Png call of the same size, and that check relies on equal input giving
            ' equal bytes.
            bitmap.Save(stream, Imaging.ImageFormat.Png)
            Return stream.ToArray()
        End Using
    End Function

    ''' <summary>Puts a file on the site's FTP server, making its folders.</summary>
    Private Shared Sub Upload(ByVal path As String, ByVal data As Byte())
        Dim folder As String = ""
        ' Every segment but the last, which is the file name, is a folder, made from the top down.
        ' For example "P1/Scans/a.png" gives "/P1" and then "/P1/Scans".
        For Each part As String In path.Split("/"c).Reverse().Skip(1).Reverse()
            folder &= "/" & part
            ' MakeDirectory raises WebException when the folder cannot be made, for example when
            ' it already exists. That error is ignored here, and a real failure shows up in the
            ' upload that follows.
            Try
                Dim request = CType(WebRequest.Create(Ftp & folder), FtpWebRequest)
                request.Method = WebRequestMethods.Ftp.MakeDirectory
                request.Credentials = New NetworkCredential("emrftp", "emrftp")
                request.GetResponse().Close()
            Catch ex As WebException
            End Try
        Next
        ' WebClient sends the bytes to the ftp address as a file upload, replacing any file of
        ' that name.
        Using client As New WebClient()
            client.Credentials = New NetworkCredential("emrftp", "emrftp")
            client.UploadData(Ftp & "/" & path, data)
        End Using
    End Sub

    ''' <summary>
    ''' Decodes the part after the first comma of a data URL and returns the image's pixel width.
    ''' Trim drops the space that SetImage leaves after the comma.
    ''' </summary>
    Private Shared Function Width(ByVal dataUrl As String) As Integer
        Using stream As New IO.MemoryStream(Convert.FromBase64String(dataUrl.Substring(dataUrl.IndexOf(",") + 1).Trim())), image As Image = Image.FromStream(stream)
            Return image.Width
        End Using
    End Function

    ''' <summary>
    ''' Opens the page signed in, for this test's patient and doctor, with the query the page needs.
    ''' </summary>
    Private Function OpenPage() As Site
        Dim site As Site = Site.SignedIn()
        site.Open("pt_no=" & pt & "&DoCode=" & doctor(0) & "&OPIP=IP&TBLMEDI=Y")
        Return site
    End Function

    <Fact>
    Public Sub ImagesListsTheTemplatesAndThePatientsFilesHalvingWideOnes()
        ' The template is 800 px wide, wide enough to be halved. The patient's scan is 120 px wide
        ' and is kept at full size.
        Dim wide As String = NewCode("wide") & ".png", small As String = NewCode("small") & ".png"
        Upload("OPerImages/" & wide, Png(800, 100))
        Upload(pt & "/Scans/" & small, Png(120, 60))
        ' Only the first row belongs to the doctor's department. The row for another department
        ' must not be listed. The third row is the patient's own file, found on the store under
        ' pt/Scans through phy_desc.
        Dim templateSlno As Integer = CInt(Exec("INSERT INTO op_images (oic_desc, oic_filename, dp_code) VALUES ('Knee diagram', @f, @d) RETURNING oin_slno", "f", wide, "d", doctor(1)))
        Exec("INSERT INTO op_images (oic_desc, oic_filename, dp_code) VALUES ('Other department', 'x.png', 'ELSEWHERE')")
        Exec("INSERT INTO op_images (oic_desc, oic_filename, pt_no, phy_desc) VALUES ('Scan', @f, @p, 'Scans')", "f", small, "p", pt)
        Dim site As Site = OpenPage()
        site.PostBack("btnImage")
        ' Captures each row's data-filename, data-slno and data-orgwidth, in the order they are
        ' listed.
        Dim rows = Regex.Matches(site.Body, "<tr\s+data-filename='([^']*)'\s+data-slno='(\d+)'>.*?data-orgwidth='(\d+)'").Cast(Of Match)().ToList()
        Assert.Equal(2, rows.Count)
        ' The template comes first. Its data-orgwidth keeps the 800, while its data-filename is a
        ' data URL holding the image at 400 px. The patient's file is given by its web address at
        ' its own 120 px.
        Assert.Equal(templateSlno.ToString(), rows(0).Groups(2).Value)
        Assert.Equal("800", rows(0).Groups(3).Value)
        Assert.Equal(400, Width(rows(0).Groups(1).Value))
        Assert.Equal(Web & "/" & pt & "/Scans/" & small, rows(1).Groups(1).Value)
        Assert.Equal("120", rows(1).Groups(3).Value)
        Assert.Contains("Knee diagram", site.Body)
        Assert.DoesNotContain("Other department", site.Body)
        ' Users listing the images at the same time each get the whole list.
        Dim counts = Enumerable.Range(0, 6).AsParallel().WithDegreeOfParallelism(6).Select(
            Function(n)
                ' Six pages are listed at once. Each must get exactly the two rows, neither
                ' missing nor repeating any.
                Dim other As Site = OpenPage()
                other.PostBack("btnImage")
                Return Regex.Matches(other.Body, "<tr\s+data-filename=").Count
            End Function).ToArray()
        Assert.Equal({2, 2, 2, 2, 2, 2}, counts)
    End Sub

    <Fact>
    Public Sub ADrawnImageIsAddedOnceRemovedAndSavedByFtpWithTheNote()
        Dim site As Site = OpenPage()
        ' The drawn image arrives as a PNG data URL of 50 by 40 px.
        Dim drawn As String = "data:image/png;base64," & Convert.ToBase64String(Png(50, 40))
        ' btnLoadDraw adds a row keyed by hdnImageSlno. Posting slno 7 a second time is refused
        ' with a warning, while slno 8 is added beside it.
        site.PostBack("btnLoadDraw", "hdnSelectedSrc", drawn, "hdnImageSlno", "7")
        Assert.Equal({"7"}, site.RowValues("rptImage", "hdnImageSlno"))
        site.PostBack("btnLoadDraw", "hdnSelectedSrc", drawn, "hdnImageSlno", "7")
        Assert.Contains("ShowError('Warning','Image already added')", site.Body)
        site.PostBack("btnLoadDraw", "hdnSelectedSrc", drawn, "hdnImageSlno", "8")
        Assert.Equal({"7", "8"}, site.RowValues("rptImage", "hdnImageSlno"))
        ' Clicking the first row's delete image (ctl01) posts its click point and removes slno 7,
        ' leaving 8.
        site.PostBack("rptImage$ctl01$imgDelete", "rptImage$ctl01$imgDelete.x", "1", "rptImage$ctl01$imgDelete.y", "1")
        Assert.Equal({"8"}, site.RowValues("rptImage", "hdnImageSlno"))

        ' A surgeon must be listed before a save is accepted.
        site.PostBack("BtnSurgeon", "TxtSurgeon", "Dr. Cut", "hidSurgenCode", doctor(0))
        ' The drawn data is posted in the remaining row's hidden field. Saving stores a file name
        ' in operation_note_images and puts the image under pt/OperationImages.
        site.PostBack("BtnSave", "TxtSurgeryDate", "12/03/2026", "rptImage$ctl01$hdnimagedata", drawn)
        Assert.Contains("Data Saved Successfully", site.Body)
        Dim fileName As String = CStr(Exec("SELECT i.filename FROM operation_note_images i JOIN operation_notes n USING (otnote_code) WHERE n.pt_no = @p AND i.oin_slno = 8", "p", pt))
        ' The saved row's image is shown from its web address. Anything after "?" is dropped
        ' before the address is compared and the bytes are downloaded.
        Dim image As String = Regex.Match(site.Body, "<img[^>]*id=""rptImage_ctl01_imgImagesData[^>]*>").Value
        Dim src As String = Site.Attributes(image)("src").Split("?"c)(0)
        Assert.Equal(Web & "/" & pt & "/OperationImages/" & fileName, src)
        Using client As New WebClient()
            Assert.Equal(Png(50, 40), client.DownloadData(src))
        End Using
    End Sub

    <Fact>
    Public Sub SetImageGivesTheImageAtTheAddressAsADataUrl()
        Dim file As String = NewCode("img") & ".png"
        Upload("OPerImages/" & file, Png(30, 20))
        ' SetImage is called as a JSON page method. The web address is its only argument.
        Dim answer As String = OpenPage().CallMethod("SetImage", "{""url"":""" & Web & "/OPerImages/" & file & """}")
        Assert.StartsWith("{""d"":""data:image/png;base64, ", answer)
        ' Cuts the JSON wrapping from both ends. Width reads only the text after the comma, so the
        ' exact start does not matter.
        Assert.Equal(30, Width(answer.Substring(7, answer.Length - 9)))
    End Sub

    <Fact>
    Public Sub APatientsOwnFtpStoreTakesTheSavedImage()
        ' Uploading an empty file makes the store2 folder exist.
        Upload("store2/readme.txt", {})
        ' This row gives the patient an FTP store of its own. The saved image must then appear
        ' under store2/pt/OperationImages and not under the default root.
        Exec("INSERT INTO scanned_file_paths VALUES (@p, @f, 'emrftp', 'emrftp')", "p", pt, "f", Ftp & "/store2")
        Dim site As Site = OpenPage()
        ' An empty source still adds a row with slno 3. Its image data is given only at save.
        site.PostBack("btnLoadDraw", "hdnSelectedSrc", "", "hdnImageSlno", "3")
        site.PostBack("BtnSurgeon", "TxtSurgeon", "Dr. Cut", "hidSurgenCode", doctor(0))
        site.PostBack("BtnSave", "TxtSurgeryDate", "12/03/2026", "rptImage$ctl01$hdnimagedata", "data:image/png;base64," & Convert.ToBase64String(Png(20, 10)))
        Dim fileName As String = CStr(Exec("SELECT i.filename FROM operation_note_images i JOIN operation_notes n USING (otnote_code) WHERE n.pt_no = @p", "p", pt))
        Using client As New WebClient()
            Assert.Equal(Png(20, 10), client.DownloadData(Web & "/store2/" & pt & "/OperationImages/" & fileName))
        End Using
    End Sub
End Class
