Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>A surgeon of the note (SURGASST 2).</summary>
    Public Class OPNotesSurgeonDto
        ''' <summary>
        ''' slno is stored as the row's slno, and lists are read back ordered by it, so it sets the
        ''' order the entries appear in.
        ''' </summary>
        Public Property slno As Integer
        ''' <summary>
        ''' asst_code and asst_name are saved in operation_note_staff as do_code and doc_name, in a
        ''' row of kind SU.
        ''' </summary>
        Public Property asst_code As String
        Public Property asst_name As String
        ''' <summary>
        ''' SURGASST is stored for surgeons and assistants only; the other staff kinds store NULL in
        ''' that column.
        ''' </summary>
        Public Property SURGASST As Integer
        Public Property us_code As String
    End Class

    ''' <summary>An assistant of the note (SURGASST 3).</summary>
    Public Class OPNotesAssistDto
        Public Property slno As Integer
        ''' <summary>
        ''' Saved as do_code and doc_name in a staff row of kind AS, which is what a read with kind
        ''' "AS" returns.
        ''' </summary>
        Public Property asst_code As String
        Public Property asst_name As String
        Public Property SURGASST As Integer
        Public Property us_code As String
    End Class

    Public Class OPNotesAnasthDto
        Public Property slno As Integer
        ''' <summary>
        ''' Saved as a staff row of kind AN.
        ''' </summary>
        Public Property aneasth_code As String
        Public Property aneasth_name As String
        Public Property us_code As String
    End Class

    Public Class OPNotesAnasthTypeDto
        Public Property slno As Integer
        ''' <summary>
        ''' AS_CODE goes to operation_note_anaesthesia; on read it comes back as DO_CODE, with the
        ''' type's description as DOC_NAME.
        ''' </summary>
        Public Property AS_CODE As String
        Public Property us_code As String
    End Class

    Public Class OPNotesScrubDto
        Public Property slno As Integer
        ''' <summary>
        ''' Saved as a staff row of kind SC.
        ''' </summary>
        Public Property SCRUBNURSECODE As String
        Public Property SCRUBNURSENAME As String
        Public Property us_code As String
    End Class

    Public Class OPNotesCircDto
        Public Property slno As Integer
        ''' <summary>
        ''' Saved as a staff row of kind CI.
        ''' </summary>
        Public Property CIRCULATINGCODE As String
        Public Property CIRCULATINGENAME As String
        Public Property us_code As String
    End Class

    ''' <summary>A wound closure with its suture material.</summary>
    Public Class OPNotesWoundDto
        Public Property slno As Integer
        ''' <summary>
        ''' Only the codes are stored; WO_DESC and SM_DESC are looked up from the code tables when
        ''' the list is read.
        ''' </summary>
        Public Property WO_CODE As String
        Public Property SM_CODE As String
        Public Property us_code As String
    End Class

    Public Class OPNotesImplantsDto
        Public Property slno As Integer
        Public Property IMPLANT_CODE As String
        ''' <summary>
        ''' Saved as implant_desc, with SIZES and ImplantsNo as sizes and totalno; each has doubled
        ''' apostrophes made single.
        ''' </summary>
        Public Property itc_desc As String
        Public Property SIZES As String
        Public Property ImplantsNo As String
        Public Property us_code As String
    End Class

    ''' <summary>A ticked surgery of the patient's surgery list.</summary>
    Public Class OPProceduresDto
        Public Property opn_SLNO As Integer
        Public Property SR_CODE As String
        ''' <summary>
        ''' A string here but saved as an integer through Val, so "12" gives 12, and "" or text with
        ''' no leading digits gives 0.
        ''' </summary>
        Public Property SR_SLNO As String
        Public Property us_code As String
    End Class

    ''' <summary>An image saved with the note: the uploaded file's name and its image slno.</summary>
    Public Class OPImageDto
        ''' <summary>
        ''' Saved in the filename column, with imageSlno as oin_slno.
        ''' </summary>
        Public Property imagePath As String
        Public Property imageSlno As Integer
        Public Property PatientFileSize As String
        Public Property PatientFileType As String
    End Class

End Namespace
