Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>Where patient images are stored (FTP) and read back (web path).</summary>
    Public Class HospitalSettingsDto
        Public Property WebImagePath As String = ""
        Public Property FtpImagePath As String = ""
        Public Property FtpUserName As String = ""
        Public Property FtpPassword As String = ""
    End Class

    ''' <summary>A doctor's own settings; OperationNoteFormat "1" gives the second set of boxes.</summary>
    Public Class DoctorSettingsDto
        Public Property OperationNoteFormat As String = ""
    End Class

End Namespace
