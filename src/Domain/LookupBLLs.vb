Imports Cylaza.Mediware.CAS.Core
Imports DataAccessLayer.DatabaseLayer

Namespace Cylaza.Mediware.CAS.Domain

    Public Class SettingsBLL

        ''' <summary>The hospital's image store: the first settings row.</summary>
        Public Function GetHospitalSettings() As HospitalSettingsDto
            Dim settings As New HospitalSettingsDto()
            Dim dt As DataTable = DataHelper.GetDataTable("SELECT webimagepath, ftpimagepath, ftpusername, ftppassword FROM hospital_settings LIMIT 1")
            If dt.Rows.Count > 0 Then
                settings.WebImagePath = dt.Rows(0)("webimagepath")
                settings.FtpImagePath = dt.Rows(0)("ftpimagepath")
                settings.FtpUserName = dt.Rows(0)("ftpusername")
                settings.FtpPassword = dt.Rows(0)("ftppassword")
            End If
            Return settings
        End Function

        ''' <summary>The doctor's settings; a doctor with no row gets the defaults.</summary>
        Public Function GetDoctorSettings(ByVal doCode As String) As DoctorSettingsDto
            Dim settings As New DoctorSettingsDto()
            Dim dt As DataTable = DataHelper.GetDataTable("SELECT operationnoteformat FROM doctor_settings WHERE do_code = @do", "do", doCode)
            If dt.Rows.Count > 0 Then settings.OperationNoteFormat = dt.Rows(0)("operationnoteformat")
            Return settings
        End Function

    End Class

    Public Class DoctorBLL

        ''' <summary>The code of the doctor's department ("" for an unknown doctor); the page asks for the code only.</summary>
        Public Function GetDoctorDepartment(ByVal doCode As String, ByVal codeOnly As Boolean) As String
            Dim dt As DataTable = DataHelper.GetDataTable("SELECT dp_code FROM doctors WHERE do_code = @do", "do", doCode)
            If dt.Rows.Count = 0 Then Return ""
            Return dt.Rows(0)("dp_code")
        End Function

    End Class

    Public Class BloodBankBLL

        ''' <summary>The blood groups; a code or alias given narrows the list to it.</summary>
        Public Function GetBloodGroups(ByVal bgCode As String, ByVal bgAlias As String) As DataTable
            Return DataHelper.GetDataTable("SELECT bgc_code, bgc_alias FROM blood_groups WHERE (@code = '' OR bgc_code = @code) AND (@alias = '' OR bgc_alias = @alias) ORDER BY bgc_alias",
                                           "code", bgCode, "alias", bgAlias)
        End Function

    End Class

    Public Class PatientFileBLL

        ''' <summary>The patient's own FTP store, if one is set: SFC_FTPPATH, SFC_FTPPATHUSNAME, SFC_FTPPATHPWD.</summary>
        Public Function GetScannedFilePath(ByVal ptNo As String) As DataTable
            Return DataHelper.GetDataTable("SELECT sfc_ftppath, sfc_ftppathusname, sfc_ftppathpwd FROM scanned_file_paths WHERE pt_no = @pt", "pt", ptNo)
        End Function

    End Class

    Public Class MenuBLL

        ''' <summary>
        ''' The menus the user may use in the hospital, for the application and menu type given
        ''' (CMENU_UNIQUEID names each).
        ''' </summary>
        Public Function GetUserMenuData(ByVal hoCode As String, ByVal userCode As String, ByVal userName As String,
                                        ByVal application As String, ByVal menuType As String, ByVal parentMenu As String) As DataTable
            Return DataHelper.GetDataTable("SELECT cmenu_uniqueid FROM user_menus WHERE ho_code = @ho AND us_code = @us AND cmenu_app = @app AND cmenu_type = @type",
                                           "ho", hoCode, "us", userCode, "app", application, "type", menuType)
        End Function

    End Class

End Namespace
