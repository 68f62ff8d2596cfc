Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>
    ''' One operation note as the page saves it, with its team and item lists. The Y/N fields hold
    ''' "Y" or "N" (the done fields may also be "").
    ''' </summary>
    Public Class OperationNotesDto
        Public Property DO_CODE As String
        Public Property PT_NO As String
        Public Property IP_NO As String
        Public Property DEPT_CODE As String
        Public Property US_CODE As String
        Public Property OPIP As String
        ''' <summary>
        ''' Only the date part is saved; the time of day is dropped.
        ''' </summary>
        Public Property OT_DATE As Date
        ''' <summary>
        ''' A note with no value here is saved as NULL; OTENDTIME works the same way.
        ''' </summary>
        Public Property OTSTARTTIME As Nullable(Of Date)
        Public Property OTENDTIME As Nullable(Of Date)
        Public Property ESTBLOODLOSS As Decimal
        Public Property BLOODTRUNITS As Decimal
        Public Property BG_ALIAS As String
        Public Property SPEC_CODE As String
        Public Property SENTOBIOPSYYESNO As String
        Public Property FROZENSECTIONYESNO As String
        Public Property INTRA_CODE As Integer
        ''' <summary>
        ''' Not nullable: the default Date.MinValue marks "not set" and is saved as NULL.
        ''' ENDTOURNIQUET works the same way.
        ''' </summary>
        Public Property STARTTOUNIQUET As Date
        Public Property ENDTOURNIQUET As Date
        Public Property POS_CODE As Integer
        ''' <summary>
        ''' In this and several other free-text fields, doubled apostrophes are made single before
        ''' saving. NoteValues shows which fields.
        ''' </summary>
        Public Property DESC_PROC As String
        Public Property OPER_FINDINGS As String
        Public Property DRES_CODE As Integer
        Public Property DRAINTYPE_CODE As Integer
        Public Property DRAIN_NO As Decimal
        ''' <summary>
        ''' Saved in the ot_code column.
        ''' </summary>
        Public Property OtTableCode As Integer
        Public Property SUTUREDTOSKINYESNO As String
        Public Property SPONGECHECKYESNO As String
        ''' <summary>
        ''' Saved as onn_spongecount; SpongeWhome goes to onc_spongewhome.
        ''' </summary>
        Public Property SpongeCount As Integer
        Public Property SpongeWhome As String
        Public Property RECOVER_CODE As Integer
        Public Property RT_CODE As String
        Public Property SPECI_CODE As Integer
        ''' <summary>
        ''' "" or Nothing is saved as NULL. On read, the doctor with this code supplies the Doc_Name
        ''' column.
        ''' </summary>
        Public Property PREP_BY As String
        Public Property CULTUREYESNO As String
        Public Property OTHERADV As String
        Public Property REMARKS As String
        Public Property FATPAD As String
        Public Property FATPADDN As String
        Public Property KLEBISH As String
        Public Property KLEBISHDN As String
        Public Property PATELLAR As String
        Public Property PATELLARDN As String
        Public Property LATERALREL As String
        Public Property LATERALRELDN As String
        Public Property GUTTERS As String
        Public Property GUTTERSDN As String
        Public Property ACL As String
        Public Property ACLDN As String
        Public Property LATERALMENI As String
        Public Property LATERALMENIDN As String
        Public Property LOOSE As String
        Public Property LOOSEDN As String
        Public Property TOURNIQUETDURN As Integer
        Public Property ADMBED As String
        Public Property POSTOPER As String
        Public Property APPROACHINCISION As String
        Public Property OPRPROCEDURE As String
        Public Property ONC_ENTRYFROM As String
        Public Property PREOPER As String
        Public Property TOURNIQUET As String
        Public Property COURSESURG As String
        ''' <summary>
        ''' Saved as onc_postopinstructions.
        ''' </summary>
        Public Property PostOPInstructions As String
        ''' <summary>
        ''' A Nothing list saves no rows. When an existing note is saved, its stored rows are
        ''' deleted first, so a Nothing or empty list clears them.
        ''' </summary>
        Public Property OPNotesSurgeonList As List(Of OPNotesSurgeonDto)
        Public Property OPNotesAssistList As List(Of OPNotesAssistDto)
        Public Property OPNotesScrubList As List(Of OPNotesScrubDto)
        Public Property OPNotesCircList As List(Of OPNotesCircDto)
        Public Property OPNotesanasthList As List(Of OPNotesAnasthDto)
        Public Property OPNotesAnasthTypeList As List(Of OPNotesAnasthTypeDto)
        Public Property OPNotesWoundList As List(Of OPNotesWoundDto)
        Public Property OPNotesImplantsList As List(Of OPNotesImplantsDto)
        Public Property OPProcedureList As List(Of OPProceduresDto)
        ''' <summary>
        ''' Images are replaced like the other lists, so each save must carry every image the note
        ''' should keep.
        ''' </summary>
        Public Property OpImageList As List(Of OPImageDto)
    End Class

End Namespace
