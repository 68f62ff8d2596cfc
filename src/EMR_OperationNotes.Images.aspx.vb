#Region "Namespace"
Imports System.Data
Imports System.Web.Services
Imports System.Web.Script.Serialization
Imports DataAccessLayer.DatabaseLayer
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Web.UI
Imports System.IO
Imports System.Web
Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.Core
Imports System.Net
Imports System.Linq

#End Region

Partial Class EMR_OperationNotes
    Inherits System.Web.UI.Page

#Region "Page Variable"

    Dim _genFn As GenFunction

#End Region

    ''' <summary>
    ''' Downloads the whole resource at Url into memory in one call; the WebClient is disposed when
    ''' the Using block ends, even if the download throws.
    ''' </summary>
    Private Function GetImageFromUrl(ByVal Url As String) As Byte()
        Using WC As New WebClient
            Return WC.DownloadData(Url)
        End Using
    End Function

    ''' <summary>
    ''' Page method for client script: fetches an image through GetImageFromUrlWeb and returns it as
    ''' a PNG data URL that can be set directly as an image source. An address outside the web image
    ''' path raises the ArgumentException back to the caller.
    ''' </summary>
    <WebMethod()>
    Public Shared Function SetImage(url As String) As String
        ' The header always says image/png whatever the downloaded bytes are, and keeps a space
        ' after the comma before the Base64 text.
        Dim imageBinary As String = "data:image/png;base64, " & System.Convert.ToBase64String(GetImageFromUrlWeb(url))
        Return imageBinary
    End Function

    ''' <summary>Reads an image under the hospital's web image path; any other address is refused.</summary>
    Public Shared Function GetImageFromUrlWeb(ByVal Url As String) As Byte()
        ' Any trailing slashes are trimmed and exactly one is added, so IsBaseOf treats the root
        ' as a folder: with root path /img, /img/a.png passes but /img2/a.png does not.
        Dim imageRoot As New Uri(New SettingsBLL().GetHospitalSettings().WebImagePath.TrimEnd("/"c) & "/")
        Dim address As Uri = Nothing
        ' There are three refusals. Url must parse as an absolute URI, it must lie under the image
        ' root, and its path, once percent-escapes are undone, must have no .. segment, so an
        ' escaped parent step cannot climb out of the root.
        If Not Uri.TryCreate(Url, UriKind.Absolute, address) OrElse Not imageRoot.IsBaseOf(address) OrElse Uri.UnescapeDataString(address.AbsolutePath).Split("/"c).Contains("..") Then
            Throw New ArgumentException("The address is not under the web image path: " & Url)
        End If
        Using WC As New WebClient
            ' Downloads the parsed Uri that passed the checks rather than the raw Url string.
            Return WC.DownloadData(address)
        End Using
    End Function

#Region "Save Image into shared folder"

    ''' <summary>
    ''' Decodes a data-URL image and uploads it over FTP under the patient's OperationImages folder.
    ''' It returns the stored file name, or an empty string when the folder cannot be created, the
    ''' upload fails or anything inside the Try throws.
    ''' </summary>
    Private Function SaveImage(ByVal PatientId As String _
                               , ByVal ImageData As String _
                               , ByVal FileName As String _
                               , ByVal UniqueId As String) As String
        Dim DtFilePath As DataTable
        Dim _genFn As GenFunction
        Dim ImageFileBinary As Byte()
        ' Everything before the first comma is the data-URL header and everything after it the
        ' Base64 payload. These steps and the decoding run before the Try, so input without a
        ' comma or with invalid Base64 throws to the caller instead of returning an empty string.
        Dim ImageBinaryType As String = ImageData.Substring(0, ImageData.IndexOf(","))
        ImageData = ImageData.Substring(ImageData.IndexOf(",") + 1)
        _genFn = New GenFunction
        ImageFileBinary = Convert.FromBase64String(ImageData)
        Try
            Dim ObjBll As New Cylaza.Mediware.CAS.Domain.SettingsBLL
            Dim hospital_settings As New Cylaza.Mediware.CAS.Core.HospitalSettingsDto

            Dim ObjpatFileBll As New Cylaza.Mediware.CAS.Domain.PatientFileBLL
            hospital_settings = ObjBll.GetHospitalSettings()

            ' A patient-specific FTP location and credentials, when a row exists, take precedence
            ' over the hospital-wide settings.
            DtFilePath = ObjpatFileBll.GetScannedFilePath(PatientId)

            Dim ftpImagePath, UniqueFileName, filePath, ftpUserName, ftpPassword As String

            If DtFilePath.Rows.Count > 0 Then
                ftpImagePath = IIf(IsDBNull(DtFilePath.Rows(0).Item("SFC_FTPPATH")), "", DtFilePath.Rows(0).Item("SFC_FTPPATH"))
                ftpUserName = IIf(IsDBNull(DtFilePath.Rows(0).Item("SFC_FTPPATHUSNAME")), "", DtFilePath.Rows(0).Item("SFC_FTPPATHUSNAME"))
                ftpPassword = IIf(IsDBNull(DtFilePath.Rows(0).Item("SFC_FTPPATHPWD")), "", DtFilePath.Rows(0).Item("SFC_FTPPATHPWD"))
            Else
                ftpImagePath = hospital_settings.FtpImagePath
                ftpUserName = hospital_settings.FtpUserName
                ftpPassword = hospital_settings.FtpPassword
            End If
            ' A row whose path is null or empty also falls back to the hospital settings. The user
            ' name and password are replaced as well, so the credentials always come from the same
            ' source as the path.
            If ftpImagePath = "" Then
                ftpImagePath = hospital_settings.FtpImagePath
                ftpUserName = hospital_settings.FtpUserName
                ftpPassword = hospital_settings.FtpPassword
            End If

            ' The name is built from UniqueId, an underscore, a fourteen-digit timestamp, the next
            ' Rnd fraction and .png.
            UniqueFileName = UniqueId & "_" & Date.Now.ToString("yyyyMMddhhmmss") & Rnd(4000) & ".png"

            filePath = ""
            ' A caller-supplied FileName is used in place of a new unique one; either path is
            ' relative to the FTP root.
            If FileName = "" Then
                filePath = "/" & PatientId & "/OperationImages/" & UniqueFileName
            Else
                filePath = "/" & PatientId & "/OperationImages/" & FileName
            End If

            ' The folder is created before the upload; when FtpCreateFolder returns False nothing
            ' is uploaded and execution falls through to the final empty return.
            If _genFn.FtpCreateFolder(ftpImagePath, ftpUserName, ftpPassword, "/" & PatientId & "/OperationImages") Then
                If _genFn.FtpUploadFile(ImageFileBinary, ftpImagePath & filePath, ftpUserName, ftpPassword) Then
                    If FileName = "" Then
                        Return UniqueFileName
                    Else
                        Return FileName
                    End If
                Else
                    Return ""
                End If
            End If
        Catch ex As Exception
            ' Failures are logged with the method name and request URL, and are reported to the
            ' caller only as an empty file name.
            _genFn.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            Return ""
        End Try
        Return ""
    End Function

#End Region


#Region "Button Event"

    Protected Sub btnImage_ServerClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnImage.ServerClick
        LoadImages()
    End Sub

    ''' <summary>
    ''' Adds the image chosen in hdnSelectedSrc and hdnImageSlno to the image repeater by rebuilding
    ''' its table from the rows already shown and rebinding.
    ''' </summary>
    Public Sub loadDrawingImages()

        Dim dtImage As DataTable
        Dim item As Integer
        Dim genFn As GenFunction
        Try
            dtImage = New DataTable
            dtImage.Columns.Add("imagesrc")
            dtImage.Columns.Add("Slno")
            dtImage.Columns.Add("FileName")
            For item = 0 To rptImage.Items.Count - 1

                ' A serial number already in the list stops the add with a warning and leaves the
                ' repeater as it was.
                If hdnImageSlno.Value = CType(rptImage.Items(item).FindControl("hdnImageSlno"), HtmlInputHidden).Value Then
                    _genFn.RunScript(Me, "ShowError('Warning','Image already added');", True)
                    RunScript("$('.ImgDraw').removeAttr('data-init');", True)
                    Exit Sub
                End If

                ' Hidden image data, when present, wins over the img src, so a row's current data
                ' outlives the rebind.
                If CType(rptImage.Items(item).FindControl("hdnimagedata"), HtmlInputHidden).Value.Trim() <> "" Then
                    dtImage.Rows.Add(CType(rptImage.Items(item).FindControl("hdnimagedata"), HtmlInputHidden).Value, _
                                     CType(rptImage.Items(item).FindControl("hdnImageSlno"), HtmlInputHidden).Value, _
                                     CType(rptImage.Items(item).FindControl("hdnFileName"), HtmlInputHidden).Value)

                Else
                    dtImage.Rows.Add(CType(rptImage.Items(item).FindControl("imgImagesData"), HtmlImage).Attributes.Item("src"), _
                                     CType(rptImage.Items(item).FindControl("hdnImageSlno"), HtmlInputHidden).Value, _
                                     CType(rptImage.Items(item).FindControl("hdnFileName"), HtmlInputHidden).Value)
                End If

            Next
            ' The new image goes last, with no file name yet.
            dtImage.Rows.Add(hdnSelectedSrc.Value, hdnImageSlno.Value, "")
            dtImage.AcceptChanges()
            rptImage.DataSource = dtImage
            rptImage.DataBind()
            ' Registered after every rebind so that no .ImgDraw element keeps a data-init
            ' attribute from before it.
            RunScript("$('.ImgDraw').removeAttr('data-init');", True)

        Catch ex As Exception
            genFn = New GenFunction
            genFn.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    Protected Sub btnLoadDraw_ServerClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnLoadDraw.ServerClick
        loadDrawingImages()
    End Sub

    ''' <summary>
    ''' Removes every image row whose serial number equals the command argument. The remaining rows
    ''' keep the same data-or-src choice as in loadDrawingImages.
    ''' </summary>
    Protected Sub rptImage_ItemCommand(source As Object, e As RepeaterCommandEventArgs) Handles rptImage.ItemCommand
        Dim item As Integer
        Dim _genFn As GenFunction
        Dim dtImage As DataTable
        Try
            If e.CommandName = "DeleteRow" Then
                dtImage = New DataTable
                dtImage.Columns.Add("imagesrc")
                dtImage.Columns.Add("Slno")
                dtImage.Columns.Add("FileName")
                For item = 0 To rptImage.Items.Count - 1
                    If e.CommandArgument.ToString().Trim() <> CType(rptImage.Items(item).FindControl("hdnImageSlno"), HtmlInputHidden).Value Then
                        If CType(rptImage.Items(item).FindControl("hdnimagedata"), HtmlInputHidden).Value.Trim() <> "" Then
                            dtImage.Rows.Add(CType(rptImage.Items(item).FindControl("hdnimagedata"), HtmlInputHidden).Value, _
                                             CType(rptImage.Items(item).FindControl("hdnImageSlno"), HtmlInputHidden).Value, _
                                             CType(rptImage.Items(item).FindControl("hdnFileName"), HtmlInputHidden).Value)

                        Else
                            dtImage.Rows.Add(CType(rptImage.Items(item).FindControl("imgImagesData"), HtmlImage).Attributes.Item("src"), _
                                             CType(rptImage.Items(item).FindControl("hdnImageSlno"), HtmlInputHidden).Value, _
                                             CType(rptImage.Items(item).FindControl("hdnFileName"), HtmlInputHidden).Value)
                        End If

                    End If
                Next
                dtImage.AcceptChanges()
                rptImage.DataSource = dtImage
                rptImage.DataBind()
                RunScript("$('.ImgDraw').removeAttr('data-init');", True)
            End If
        Catch ex As Exception
            _genFn = New GenFunction
            _genFn.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try


    End Sub

    ''' <summary>
    ''' Sets hdnRights to Y only when the user's menu data has the OPERATION_TEMPLATEIMAGE_ATTACH
    ''' entry.
    ''' </summary>
    Public Sub CheckAttachRights()
        Dim Menu_BLL As New Cylaza.Mediware.CAS.Domain.MenuBLL
        Dim dt As New DataTable
        Try

            ' Set first so that an empty menu table or a failed query leaves the right off.
            hdnRights.Value = "N"
            dt = Menu_BLL.GetUserMenuData(Session("HoCode"), Session("UserCode"), Session("UserName"), _
                                          "WE", "S", "")

            If dt.Rows.Count > 0 Then
                Dim data() As DataRow = dt.Select("CMENU_UNIQUEID='OPERATION_TEMPLATEIMAGE_ATTACH'")
                If data.Length > 0 Then
                    hdnRights.Value = "Y"
                End If
            End If

        Catch ex As Exception
            Dim genFn As New GenFunction
            genFn.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

#End Region

End Class
