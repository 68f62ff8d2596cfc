Imports Cylaza.Mediware.CAS.Core
Imports DataAccessLayer.DatabaseLayer
Imports Npgsql

Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>
    ''' Operation notes with their lists, the lookups of the note's form, its templates and images.
    ''' </summary>
    Public Class OperationNotesBLL

#Region "Lookups"

        ''' <summary>The OT tables: OTC_DESC for the medical tables (TBLMEDI "Y"), otherwise OT_desc.</summary>
        Public Function GetOTTable(ByVal tblMedi As String) As DataTable
            ' When tblMedi is not "Y", the description column is renamed ot_desc. ORDER BY still
            ' names otc_desc, the source column, which PostgreSQL accepts.
            Return DataHelper.GetDataTable("SELECT ot_code, otc_desc" & If(tblMedi = "Y", "", " AS ot_desc") & " FROM ot_tables ORDER BY otc_desc")
        End Function

        Public Function GetPosition() As DataTable
            Return DataHelper.GetDataTable("SELECT pos_code, pos_desc FROM positions ORDER BY pos_desc")
        End Function

        Public Function GetIntraOperativeInvgst() As DataTable
            Return DataHelper.GetDataTable("SELECT intra_code, intra_desc FROM intra_operative_investigations ORDER BY intra_desc")
        End Function

        ''' <summary>The specimens of the department; "" gives all.</summary>
        Public Function GetSpecimens(ByVal deptCode As String) As DataTable
            ' A Nothing deptCode goes in as NULL, and then neither test is true, so the result is
            ' empty rather than all specimens. The same holds in GetDrainType.
            Return DataHelper.GetDataTable("SELECT speci_code, speci_desc FROM specimens WHERE @dp = '' OR dp_code = @dp ORDER BY speci_desc", "dp", deptCode)
        End Function

        ''' <summary>The drain types of the department; "" gives all.</summary>
        Public Function GetDrainType(ByVal deptCode As String) As DataTable
            Return DataHelper.GetDataTable("SELECT draintype_code, draintype_desc FROM drain_types WHERE @dp = '' OR dp_code = @dp ORDER BY draintype_desc", "dp", deptCode)
        End Function

        Public Function GetDressings() As DataTable
            Return DataHelper.GetDataTable("SELECT dres_code, dres_desc FROM dressings ORDER BY dres_desc")
        End Function

        Public Function GetRoomType() As DataTable
            Return DataHelper.GetDataTable("SELECT rt_code, rtc_desc FROM room_types ORDER BY rtc_desc")
        End Function

        Public Function GetPostOperativeRecovery() As DataTable
            Return DataHelper.GetDataTable("SELECT recover_code, recover_desc FROM recoveries ORDER BY recover_desc")
        End Function

#End Region

#Region "Notes"

        ''' <summary>
        ''' The patient's notes (of the OP or IP side when given), newest first: OTNOTE_CODE,
        ''' OTSTARTTIME, OT_DATE and the doctor's Doc_Name.
        ''' </summary>
        Public Function GetOperationDate(ByVal ptNo As String, ByVal doCode As String, ByVal opIp As String, ByVal ipNo As String) As DataTable
            ' If(opIp, "") turns Nothing into "", so a missing side lists the notes of both sides.
            ' Only ptNo and opIp filter the rows. Among notes of the same date, the higher code
            ' comes first.
            Return DataHelper.GetDataTable("SELECT n.otnote_code, n.otstarttime, n.ot_date, COALESCE(d.doc_name, '') AS doc_name FROM operation_notes n " &
                                           "LEFT JOIN doctors d ON d.do_code = n.do_code WHERE n.pt_no = @pt AND (@opip = '' OR n.opip = @opip) " &
                                           "ORDER BY n.ot_date DESC, n.otnote_code DESC", "pt", ptNo, "opip", If(opIp, ""))
        End Function

        ''' <summary>
        ''' The note with the code given, or with code 0 the patient's newest (as GetOperationDate
        ''' lists them). Doc_Name is the name of the one who prepared it.
        ''' </summary>
        Public Function GetOperationNotes(ByVal ptNo As String, ByVal otNoteCode As Long, ByVal doCode As String, ByVal ipNo As String,
                                          ByVal opIp As String, ByVal tblMedi As String, ByVal deptCode As String, ByVal otDate As Date) As DataTable
            ' A positive code can match only that note. With 0, the patient's notes are ranked as
            ' in GetOperationDate and LIMIT 1 keeps the newest. A negative code matches neither
            ' branch and gives an empty table. The join is on prep_by, so Doc_Name is "" when the
            ' note has no preparer.
            Return DataHelper.GetDataTable("SELECT n.*, COALESCE(d.doc_name, '') AS doc_name FROM operation_notes n LEFT JOIN doctors d ON d.do_code = n.prep_by " &
                                           "WHERE (@code > 0 AND n.otnote_code = @code) OR (@code = 0 AND n.pt_no = @pt AND (@opip = '' OR n.opip = @opip)) " &
                                           "ORDER BY n.ot_date DESC, n.otnote_code DESC LIMIT 1", "code", otNoteCode, "pt", ptNo, "opip", If(opIp, ""))
        End Function

        ''' <summary>
        ''' A list of the note: SU surgeons, AS assistants, SC scrub and CI circulating nurses, AN
        ''' anaesthesiologists and AT anaesthesia types (DO_CODE, DOC_NAME); WC wound closures
        ''' (WO_DESC, WO_CODE, SM_DESC, SM_CODE); IM implants (IMPLANT_DESC, IMPLANT_CODE, SIZES,
        ''' TOTALNO); PR the ticked surgeries, with the columns of the surgery list.
        ''' </summary>
        Public Function GetOperationNotesSubdatas(ByVal kind As String, ByVal otNoteCode As Long, ByVal tblMedi As String) As DataTable
            Dim sql As String
            ' The four special kinds each read their own table. Any other kind reads the shared
            ' staff table by its kind column, where SaveLists writes the SU, AS, SC, CI and AN
            ' rows.
            Select Case kind
                Case "AT"
                    ' Anaesthesia types are reshaped as DO_CODE and DOC_NAME so they fill the same
                    ' shape of list as the staff. A type missing from anaesthesia_types gets "" as
                    ' its name.
                    sql = "SELECT a.as_code AS do_code, COALESCE(t.as_desc, '') AS doc_name FROM operation_note_anaesthesia a LEFT JOIN anaesthesia_types t ON t.as_code = a.as_code WHERE a.otnote_code = @code ORDER BY a.slno"
                Case "WC"
                    ' The left joins keep a wound row whose closure or suture code has no
                    ' description, with "" in its place.
                    sql = "SELECT COALESCE(o.wo_desc, '') AS wo_desc, w.wo_code, COALESCE(m.sm_desc, '') AS sm_desc, w.sm_code FROM operation_note_wounds w " &
                          "LEFT JOIN wound_closures o ON o.wo_code = w.wo_code LEFT JOIN suture_materials m ON m.sm_code = w.sm_code WHERE w.otnote_code = @code ORDER BY w.slno"
                Case "IM"
                    sql = "SELECT implant_desc, implant_code, sizes, totalno FROM operation_note_implants WHERE otnote_code = @code ORDER BY slno"
                Case "PR"
                    ' The surgery-list column text is placed directly before JOIN, so it must end
                    ' with a FROM clause that names the surgery list s.
                    sql = "SELECT " & TheaterBLL.SurgeryListColumns & "JOIN operation_note_procedures p ON p.sr_slno = s.sr_slno WHERE p.otnote_code = @code ORDER BY p.opn_slno"
                Case Else
                    sql = "SELECT do_code, doc_name FROM operation_note_staff WHERE otnote_code = @code AND kind = @kind ORDER BY slno"
            End Select
            ' Every query receives both parameters, though only the staff query uses kind. CInt
            ' throws for a code beyond the Integer range.
            Return DataHelper.GetDataTable(sql, "code", CInt(otNoteCode), "kind", kind)
        End Function

        ''' <summary>
        ''' Saves the note with all its lists and images: a new note when the code is 0, otherwise
        ''' the note with that code, whose lists are replaced. Returns the note's code, or 0 when
        ''' there is no note with the code given.
        ''' </summary>
        Public Function SaveOperationNotes(ByVal note As OperationNotesDto, ByVal otNoteCode As Long, ByVal tblMedi As String) As Long
            ' The even positions hold the column names, which also serve as the parameter names.
            Dim values() As Object = NoteValues(note)
            Dim names As New List(Of String)
            ' For example, values {"pt_no", "P1", "ip_no", "I1", ...} give the names pt_no, ip_no,
            ' and so on.
            For i As Integer = 0 To values.Length - 1 Step 2
                names.Add(CStr(values(i)))
            Next
            Using connection As NpgsqlConnection = DataHelper.OpenConnection()
                ' One transaction covers the note and all its lists, so an exception before Commit
                ' leaves none of the writes committed.
                Using transaction As NpgsqlTransaction = connection.BeginTransaction()
                    If otNoteCode = 0 Then
                        ' Builds "INSERT INTO operation_notes (pt_no, ip_no, ...) VALUES (@pt_no,
                        ' @ip_no, ...)", whose placeholders match the names in values; RETURNING
                        ' supplies the new code.
                        otNoteCode = CInt(DataHelper.ExecuteScalar(connection, "INSERT INTO operation_notes (" & String.Join(", ", names) & ") VALUES (@" &
                                                                   String.Join(", @", names) & ") RETURNING otnote_code", values))
                    Else
                        ' Produces "pt_no = @pt_no, ip_no = @ip_no, ...", reusing the same
                        ' parameters as the insert.
                        Dim sets As String = String.Join(", ", names.Select(Function(n) n & " = @" & n))
                        ' The key is appended as one more name/value pair. If no row was updated,
                        ' the code names no note, and returning here skips the deletes and the
                        ' commit.
                        If DataHelper.ExecuteNonQuery(connection, "UPDATE operation_notes SET " & sets & " WHERE otnote_code = @otnote_code",
                                                      values.Concat(New Object() {"otnote_code", CInt(otNoteCode)}).ToArray()) = 0 Then
                            Return 0
                        End If
                        ' Every list table is emptied for this note before SaveLists writes the
                        ' lists again, so saved lists replace the stored ones rather than add to
                        ' them.
                        For Each child As String In ChildTables
                            DataHelper.ExecuteNonQuery(connection, "DELETE FROM " & child & " WHERE otnote_code = @code", "code", CInt(otNoteCode))
                        Next
                    End If
                    ' Runs for new and updated notes alike, on the same connection and before
                    ' Commit.
                    SaveLists(connection, CInt(otNoteCode), note)
                    transaction.Commit()
                End Using
            End Using
            ' For a new note, this is the code that RETURNING gave.
            Return otNoteCode
        End Function

        ''' <summary>
        ''' The tables whose rows belong to a note by otnote_code. A new list table must be added
        ''' here, or on update its old rows would stay alongside the new ones.
        ''' </summary>
        Private Shared ReadOnly ChildTables() As String = {"operation_note_staff", "operation_note_anaesthesia", "operation_note_wounds",
                                                           "operation_note_implants", "operation_note_procedures", "operation_note_images"}

        ''' <summary>
        ''' The note's columns and values. The page doubles apostrophes in its text for SQL literals;
        ''' values go in as parameters, so they are made single again.
        ''' </summary>
        Private Function NoteValues(ByVal n As OperationNotesDto) As Object()
            ' Column names and values alternate, in the form DataHelper expects. The names are
            ' written into the SQL, so each must be a real operation_notes column. Only fields
            ' passed through Text are undoubled; codes and Y/N flags go in as given. Nothing
            ' values, including an empty Nullable date, become NULL, and PREP_BY of "" or Nothing
            ' is stored as NULL.
            Return {"pt_no", n.PT_NO, "ip_no", n.IP_NO, "do_code", n.DO_CODE, "dept_code", n.DEPT_CODE, "us_code", n.US_CODE, "opip", n.OPIP,
                    "ot_date", n.OT_DATE.Date, "otstarttime", n.OTSTARTTIME, "otendtime", n.OTENDTIME,
                    "estbloodloss", n.ESTBLOODLOSS, "bloodtrunits", n.BLOODTRUNITS, "bg_alias", n.BG_ALIAS, "spec_code", n.SPEC_CODE,
                    "sentobiopsyyesno", n.SENTOBIOPSYYESNO, "frozensectionyesno", n.FROZENSECTIONYESNO, "intra_code", n.INTRA_CODE,
                    "starttouniquet", DateOrNull(n.STARTTOUNIQUET), "endtourniquet", DateOrNull(n.ENDTOURNIQUET), "pos_code", n.POS_CODE,
                    "desc_proc", Text(n.DESC_PROC), "oper_findings", Text(n.OPER_FINDINGS), "dres_code", n.DRES_CODE, "draintype_code", n.DRAINTYPE_CODE,
                    "drain_no", n.DRAIN_NO, "ot_code", n.OtTableCode, "suturedtoskinyesno", n.SUTUREDTOSKINYESNO, "spongecheckyesno", n.SPONGECHECKYESNO,
                    "onn_spongecount", n.SpongeCount, "onc_spongewhome", Text(n.SpongeWhome), "recover_code", n.RECOVER_CODE, "rt_code", n.RT_CODE,
                    "speci_code", n.SPECI_CODE, "prep_by", If(n.PREP_BY = "", Nothing, n.PREP_BY), "cultureyesno", n.CULTUREYESNO,
                    "otheradv", n.OTHERADV, "remarks", Text(n.REMARKS),
                    "fatpad", n.FATPAD, "fatpaddn", n.FATPADDN, "klebish", n.KLEBISH, "klebishdn", n.KLEBISHDN, "patellar", n.PATELLAR,
                    "patellardn", n.PATELLARDN, "lateralrel", n.LATERALREL, "lateralreldn", n.LATERALRELDN, "gutters", n.GUTTERS,
                    "guttersdn", Text(n.GUTTERSDN), "acl", n.ACL, "acldn", Text(n.ACLDN), "lateralmeni", n.LATERALMENI,
                    "lateralmenidn", Text(n.LATERALMENIDN), "loose", n.LOOSE, "loosedn", Text(n.LOOSEDN), "tourniquetdurn", n.TOURNIQUETDURN,
                    "admbed", n.ADMBED, "postoper", Text(n.POSTOPER), "approachincision", Text(n.APPROACHINCISION),
                    "oprprocedure", Text(n.OPRPROCEDURE), "onc_entryfrom", n.ONC_ENTRYFROM, "preoper", Text(n.PREOPER), "tourniquet", n.TOURNIQUET,
                    "coursesurg", Text(n.COURSESURG), "onc_postopinstructions", Text(n.PostOPInstructions)}
        End Function

        Private Shared Function Text(ByVal value As String) As String
            ' Nothing becomes "", and each pair of apostrophes becomes one: "O''Neil" gives
            ' "O'Neil", and "''''" gives "''".
            Return If(value, "").Replace("''", "'")
        End Function

        Private Shared Function DateOrNull(ByVal value As Date) As Object
            ' Date.MinValue is the default of an unset Date, so it is stored as NULL. CObj makes
            ' the If typed Object; typed as Date, the Nothing branch would turn back into
            ' Date.MinValue.
            Return If(value = Date.MinValue, Nothing, CObj(value))
        End Function

        ''' <summary>
        ''' Writes each list of the note under code, treating a Nothing list as empty. The slno
        ''' values are stored as given, not renumbered.
        ''' </summary>
        Private Sub SaveLists(ByVal connection As NpgsqlConnection, ByVal code As Integer, ByVal note As OperationNotesDto)
            ' One statement serves all five staff kinds; the kind column tells them apart and is
            ' what the reads filter on.
            Const staffSql As String = "INSERT INTO operation_note_staff (otnote_code, kind, slno, do_code, doc_name, surgasst, us_code) VALUES (@code, @kind, @slno, @do, @name, @surgasst, @us)"
            For Each item As OPNotesSurgeonDto In If(note.OPNotesSurgeonList, New List(Of OPNotesSurgeonDto))
                DataHelper.ExecuteNonQuery(connection, staffSql, "code", code, "kind", "SU", "slno", item.slno, "do", item.asst_code, "name", item.asst_name, "surgasst", item.SURGASST, "us", item.us_code)
            Next
            For Each item As OPNotesAssistDto In If(note.OPNotesAssistList, New List(Of OPNotesAssistDto))
                DataHelper.ExecuteNonQuery(connection, staffSql, "code", code, "kind", "AS", "slno", item.slno, "do", item.asst_code, "name", item.asst_name, "surgasst", item.SURGASST, "us", item.us_code)
            Next
            For Each item As OPNotesScrubDto In If(note.OPNotesScrubList, New List(Of OPNotesScrubDto))
                ' Only surgeons and assistants carry SURGASST; nurse and anaesthesiologist rows
                ' store NULL there.
                DataHelper.ExecuteNonQuery(connection, staffSql, "code", code, "kind", "SC", "slno", item.slno, "do", item.SCRUBNURSECODE, "name", item.SCRUBNURSENAME, "surgasst", Nothing, "us", item.us_code)
            Next
            For Each item As OPNotesCircDto In If(note.OPNotesCircList, New List(Of OPNotesCircDto))
                DataHelper.ExecuteNonQuery(connection, staffSql, "code", code, "kind", "CI", "slno", item.slno, "do", item.CIRCULATINGCODE, "name", item.CIRCULATINGENAME, "surgasst", Nothing, "us", item.us_code)
            Next
            For Each item As OPNotesAnasthDto In If(note.OPNotesanasthList, New List(Of OPNotesAnasthDto))
                DataHelper.ExecuteNonQuery(connection, staffSql, "code", code, "kind", "AN", "slno", item.slno, "do", item.aneasth_code, "name", item.aneasth_name, "surgasst", Nothing, "us", item.us_code)
            Next
            For Each item As OPNotesAnasthTypeDto In If(note.OPNotesAnasthTypeList, New List(Of OPNotesAnasthTypeDto))
                DataHelper.ExecuteNonQuery(connection, "INSERT INTO operation_note_anaesthesia (otnote_code, slno, as_code, us_code) VALUES (@code, @slno, @as, @us)",
                                           "code", code, "slno", item.slno, "as", item.AS_CODE, "us", item.us_code)
            Next
            For Each item As OPNotesWoundDto In If(note.OPNotesWoundList, New List(Of OPNotesWoundDto))
                DataHelper.ExecuteNonQuery(connection, "INSERT INTO operation_note_wounds (otnote_code, slno, wo_code, sm_code, us_code) VALUES (@code, @slno, @wo, @sm, @us)",
                                           "code", code, "slno", item.slno, "wo", item.WO_CODE, "sm", item.SM_CODE, "us", item.us_code)
            Next
            For Each item As OPNotesImplantsDto In If(note.OPNotesImplantsList, New List(Of OPNotesImplantsDto))
                ' Description, size and count are free text, so they are undoubled; the code is
                ' not.
                DataHelper.ExecuteNonQuery(connection, "INSERT INTO operation_note_implants (otnote_code, slno, implant_code, implant_desc, sizes, totalno, us_code) VALUES (@code, @slno, @im, @desc, @sizes, @no, @us)",
                                           "code", code, "slno", item.slno, "im", item.IMPLANT_CODE, "desc", Text(item.itc_desc), "sizes", Text(item.SIZES), "no", Text(item.ImplantsNo), "us", item.us_code)
            Next
            For Each item As OPProceduresDto In If(note.OPProcedureList, New List(Of OPProceduresDto))
                ' Val reads the leading number of SR_SLNO: "15" gives 15 and "" gives 0. CInt then
                ' turns the Double into the integer sr_slno.
                DataHelper.ExecuteNonQuery(connection, "INSERT INTO operation_note_procedures (otnote_code, opn_slno, sr_code, sr_slno, us_code) VALUES (@code, @slno, @sr, @srslno, @us)",
                                           "code", code, "slno", item.opn_SLNO, "sr", item.SR_CODE, "srslno", CInt(Val(item.SR_SLNO)), "us", item.us_code)
            Next
            For Each item As OPImageDto In If(note.OpImageList, New List(Of OPImageDto))
                ' Only the file name and its size and type are stored here.
                DataHelper.ExecuteNonQuery(connection, "INSERT INTO operation_note_images (otnote_code, oin_slno, filename, file_size, file_type) VALUES (@code, @slno, @file, @size, @type)",
                                           "code", code, "slno", item.imageSlno, "file", item.imagePath, "size", item.PatientFileSize, "type", item.PatientFileType)
            Next
        End Sub

        ''' <summary>Removes the note; its lists and images go with it.</summary>
        Public Function DeleteOperationNotes(ByVal otNoteCode As Long) As Boolean
            Using connection As NpgsqlConnection = DataHelper.OpenConnection()
                ' Returns True only when a row with the code was removed, so an unknown code gives
                ' False. The code must fit in an Integer.
                Return DataHelper.ExecuteNonQuery(connection, "DELETE FROM operation_notes WHERE otnote_code = @code", "code", CInt(otNoteCode)) > 0
            End Using
        End Function

#End Region

#Region "Templates and images"

        ''' <summary>
        ''' Reads a list of codes such as D1 or D1','D2 or 'D1','D2' (as the page builds them for
        ''' SQL) into the codes themselves.
        ''' </summary>
        Private Shared Function SplitCodes(ByVal codes As String) As String()
            ' Splitting on commas and then trimming spaces and apostrophes handles every quoting
            ' form. "'D1','D2'" splits into "'D1'" and "'D2'", and "D1','D2" splits into "D1'" and
            ' "'D2"; both give D1, D2. Nothing, "" or only commas give an empty array.
            Return If(codes, "").Split(","c).Select(Function(c) c.Trim().Trim("'"c)).Where(Function(c) c <> "").ToArray()
        End Function

        ''' <summary>The departments (Dp_code) of the doctors in the list.</summary>
        Public Function GetOpNotesDPCode(ByVal doCodes As String) As DataTable
            ' The array goes in as one PostgreSQL array parameter for ANY. An empty list matches
            ' no doctor and gives an empty table.
            Return DataHelper.GetDataTable("SELECT DISTINCT dp_code FROM doctors WHERE do_code = ANY(@codes) ORDER BY dp_code", "codes", SplitCodes(doCodes))
        End Function

        ''' <summary>The templates of the type for the departments in the list: Code, OPERAT_NAME, OPDESC.</summary>
        Public Function GetOperationNotesTemplates(ByVal templateType As String, ByVal dpCodes As String) As DataTable
            ' A template matches when its type is the one given and its department is any in the
            ' list. With no departments, the result is empty.
            Return DataHelper.GetDataTable("SELECT code, operat_name, opdesc FROM operation_templates WHERE op_type = @type AND dp_code = ANY(@dps) ORDER BY code",
                                           "type", templateType, "dps", SplitCodes(dpCodes))
        End Function

        ''' <summary>
        ''' The department's template images (patFile "N") and the patient's files (patFile "Y"):
        ''' OIN_SLNO, OIC_DESC, OIC_FILENAME, patFile, Phy_DESC.
        ''' </summary>
        Public Function GetImages(ByVal dpCode As String, ByVal ptNo As String) As DataTable
            ' Rows with no patient are the department's templates; rows with a patient are that
            ' patient's files, returned whatever their department. NULLS FIRST lists the templates
            ' before the patient's files.
            Return DataHelper.GetDataTable("SELECT oin_slno, oic_desc, oic_filename, CASE WHEN pt_no IS NULL THEN 'N' ELSE 'Y' END AS patfile, phy_desc FROM op_images " &
                                           "WHERE (pt_no IS NULL AND dp_code = @dp) OR pt_no = @pt ORDER BY pt_no NULLS FIRST, oin_slno", "dp", dpCode, "pt", ptNo)
        End Function

        ''' <summary>The images saved with the note (Phy_DESC, FILENAME, OIN_SLNO); slno 0 gives all.</summary>
        Public Function GetSavedImages(ByVal otNoteCode As Long, ByVal slno As Long) As DataTable
            ' The @slno = 0 test lets one query serve both the whole list and a single image. Both
            ' numbers must fit in an Integer.
            Return DataHelper.GetDataTable("SELECT phy_desc, filename, oin_slno FROM operation_note_images WHERE otnote_code = @code AND (@slno = 0 OR oin_slno = @slno) ORDER BY oin_slno",
                                           "code", CInt(otNoteCode), "slno", CInt(slno))
        End Function

#End Region

    End Class

End Namespace
