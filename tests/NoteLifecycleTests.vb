''' <summary>Saving, picking, new, cancel, delete and templates.</summary>
Public Class NoteLifecycleTests

    ''' <summary>
    ''' Each test gets a new doctor and patient. id is a random number below 1e9, used to make the
    ''' lookup codes this test inserts.
    ''' </summary>
    Private ReadOnly doctor As String() = NewDoctor()
    Private ReadOnly pt As String = NewCode("P")
    Private ReadOnly id As Integer = CInt(Exec("SELECT (floor(random() * 1000000000))::int"))

    Private Function OpenPage(Optional ByVal extra As String = "") As Site
        Dim site As Site = Site.SignedIn()
        ' Adds IPNo to the query; extra lets a test append further parameters.
        site.Open("pt_no=" & pt & "&DoCode=" & doctor(0) & "&OPIP=IP&IPNo=IP1&TBLMEDI=Y" & extra)
        Return site
    End Function

    ''' <summary>
    ''' Counts the saved notes of this test's patient only.
    ''' </summary>
    Private Function Notes() As Long
        Return Count("SELECT count(*) FROM operation_notes WHERE pt_no = @p", "p", pt)
    End Function

    <Fact>
    Public Sub SaveRefusesAnIncompleteNoteWithItsOwnWarning()
        ' Each post fills one more field. This shows the order of the save checks: surgery date,
        ' surgeons, sponge count and its "by whom" as a pair, then a prepared-by name that needs
        ' its code.
        Dim site As Site = OpenPage()
        site.PostBack("BtnSave")
        Assert.Contains("ShowError('Warning','Enter date of surgery.')", site.Body)
        site.PostBack("BtnSave", "TxtSurgeryDate", "12/03/2026")
        Assert.Contains("ShowError('Warning','Select Surgeons.')", site.Body)
        site.PostBack("BtnSurgeon", "TxtSurgeon", "Dr. Cut", "hidSurgenCode", doctor(0))
        ' A sponge count without "by whom" is refused, and so is "by whom" without a count.
        site.PostBack("BtnSave", "txtSpongeCount", "4")
        Assert.Contains("ShowError('Warning','Enter Sponge Count by Whom.')", site.Body)
        site.PostBack("BtnSave", "txtSpongeCount", "", "txtSpongeWhom", "Sister Ann")
        Assert.Contains("ShowError('Warning','Enter Sponge Count.')", site.Body)
        site.PostBack("BtnSave", "txtSpongeWhom", "", "TxtPreparedBy", "Somebody", "hidPreparedByCode", "")
        Assert.Contains("ShowError('Warning','Enter valid prepared by information.')", site.Body)
        ' No refused save may leave a note behind.
        Assert.Equal(0, Notes())
    End Sub

    <Fact>
    Public Sub ASavedNoteComesBackWhenPickedAndNewClearsTheForm()
        ' Lookup rows so that the drop-down lists hold the values posted below.
        Exec("INSERT INTO positions VALUES (@i, 'Supine'); INSERT INTO recoveries VALUES (@i, 'ICU'); INSERT INTO room_types VALUES (@r, 'Ward')",
             "i", id, "r", "R" & id)
        Exec("INSERT INTO anaesthesia_types VALUES (@a, 'General'); INSERT INTO wound_closures VALUES (@w, 'Layered'); INSERT INTO suture_materials VALUES (@s, 'Vicryl')",
             "a", "A" & id, "w", "W" & id, "s", "S" & id)
        Dim site As Site = OpenPage()
        site.PostBack("BtnSurgeon", "TxtSurgeon", "Dr. Cut", "hidSurgenCode", doctor(0))
        site.PostBack("BtnAssistants", "TxtAssistants", "Dr. Help", "hidAssistantsCode", "AS1")
        site.PostBack("BtnScrub", "TxtScrubNurse", "Sister Scrub", "hidScrubNurseCode", "SN1")
        site.PostBack("BtnCirculating", "TxtCirculating", "Sister Circ", "hidCirculatingCode", "CN1")
        site.PostBack("BtnAnaesthasiologist", "TxtAnaesthasiologist", "Dr. Sleep", "hidAnaesthasiologistCode", "AN1")
        site.PostBack("BtnAnaesthasia", "TxtAnaesthasia", "General", "hidAnaesthasiaCode", "A" & id)
        site.PostBack("BtnWound", "TxtWound", "Layered", "hidWoundCode", "W" & id, "TxtStuture", "Vicryl", "hidStutureCode", "S" & id)
        site.PostBack("BtnImplants", "TxtImplants", "Plate", "hidImplantsCode", "IM1", "TxtSize", "4 hole", "TxtNo", "2")
        ' Radio groups are posted by group name with the chosen option's id. Check boxes are
        ' posted as "on".
        site.PostBack("BtnSave", "TxtSurgeryDate", "12/03/2026", "TxtStartDate", "12/03/2026 09:15 AM", "TxtEndDate", "12/03/2026 11:40 AM",
                      "TxtBloodLose", "250", "TxtTransfused", "2", "Biopsy", "OptBiopsyYes", "Frozen", "OptFrozenYes", "Culture", "OptCultureYes",
                      "Sutured", "OptSuturedYes", "Tourniquet", "OptTourniquetYes", "TxtStartTourn", "12/03/2026 09:20 AM", "TxtEndTourn", "12/03/2026 10:05 AM",
                      "CmbPosition", id.ToString(), "CmbRecovery", id.ToString(), "CmbTransfer", "R" & id, "txtSpongeCount", "12", "txtSpongeWhom", "Sister O'Neil",
                      "ChkAdmitted", "on", "ChkGutters", "on", "TxtGutters", "clear", "TxtNoDrain", "1", "txtPreOpDiagnosis", "Appendicitis",
                      "txtPostOpDiagnosis", "Perforated appendix", "txtApproach", "Gridiron", "txtOpProcedure", "Appendicectomy", "txtDescription", "Routine",
                      "TxtOpFindings", "Pus", "TxtCourseSurgery", "Uneventful", "txtRemarks", "Patient's remarks", "TxtPreparedBy", "Dr. " & doctor(0),
                      "hidPreparedByCode", doctor(0))
        Assert.Contains("ShowError('Info','Data Saved Successfully')", site.Body)
        ' hidOPNoteCode holds the new note's code, which is the patient's highest. The page also
        ' lists it as data-OTCode.
        Dim code As String = site.Field("hidOPNoteCode")
        Assert.Equal(CLng(Exec("SELECT max(otnote_code) FROM operation_notes WHERE pt_no = @p", "p", pt)), CLng(code))
        Assert.Contains("data-OTCode='" & code & "'", site.Body)

        ' BtnNew sets the code to "0" and empties the fields and lists.
        site.PostBack("BtnNew")
        Assert.Equal("0", site.Field("hidOPNoteCode"))
        Assert.Equal("", site.Field("TxtSurgeryDate"))
        Assert.Empty(site.Labels("rptSurgeon", "lblSurgeon"))
        Assert.Empty(site.Labels("RptImplants", "lblImplants"))

        ' btnotcode loads the note whose code is posted in hidOPNoteCode.
        site.PostBack("btnotcode", "hidOPNoteCode", code)
        Assert.Equal(code, site.Field("hidOPNoteCode"))
        Assert.Equal("12/03/2026", site.Field("TxtSurgeryDate"))
        Assert.Equal("12/03/2026 09:15 AM", site.Field("TxtStartDate"))
        Assert.Equal("12/03/2026 11:40 AM", site.Field("TxtEndDate"))
        Assert.Equal("12/03/2026 09:20 AM", site.Field("TxtStartTourn"))
        Assert.Equal("250", site.Field("TxtBloodLose"))
        ' The number of units posted as "2" comes back shown with two decimals.
        Assert.Equal("2.00", site.Field("TxtTransfused"))
        Assert.Equal("OptBiopsyYes", site.Field("Biopsy"))
        Assert.Equal("OptFrozenYes", site.Field("Frozen"))
        Assert.Equal("OptCultureYes", site.Field("Culture"))
        Assert.Equal("OptTourniquetYes", site.Field("Tourniquet"))
        ' ChkSponge was not posted, so it comes back unchecked.
        Assert.Null(site.Field("ChkSponge"))
        Assert.Equal("on", site.Field("ChkAdmitted"))
        Assert.Equal(id.ToString(), site.Field("CmbPosition"))
        Assert.Equal(id.ToString(), site.Field("CmbRecovery"))
        Assert.Equal("R" & id, site.Field("CmbTransfer"))
        Assert.Equal("12", site.Field("txtSpongeCount"))
        Assert.Equal("Sister O'Neil", site.Field("txtSpongeWhom"))
        Assert.Equal("Patient's remarks", site.Field("txtRemarks"))
        Assert.Equal("Appendicectomy", site.Field("txtOpProcedure"))
        Assert.Equal("Perforated appendix", site.Field("txtPostOpDiagnosis"))
        Assert.Equal("Dr. " & doctor(0), site.Field("TxtPreparedBy"))
        Assert.Equal({"Dr. Cut"}, site.Labels("rptSurgeon", "lblSurgeon"))
        Assert.Equal({"Dr. Help"}, site.Labels("RptAssistants", "lblAssistants"))
        Assert.Equal({"Sister Scrub"}, site.Labels("RptScrub", "lblScrub"))
        Assert.Equal({"Sister Circ"}, site.Labels("RptCirc", "lblCirc"))
        Assert.Equal({"Dr. Sleep"}, site.Labels("RptAnaesthasiologist", "lblAnaesthasiologist"))
        Assert.Equal({"General"}, site.Labels("RptAnaesthasia", "lblAnaesthasia"))
        Assert.Equal({"Layered"}, site.Labels("RptWound", "lblWound"))
        Assert.Equal({"Vicryl"}, site.Labels("RptWound", "LblStuture"))
        Assert.Equal({"Plate"}, site.Labels("RptImplants", "lblImplants"))
        Assert.Equal({"4 hole"}, site.Labels("RptImplants", "LblImplantsSize"))

        ' Saving the picked note again updates it, with its lists as they now stand.
        site.PostBack("rptSurgeon$ctl01$imgDelete", "rptSurgeon$ctl01$imgDelete.x", "1", "rptSurgeon$ctl01$imgDelete.y", "1")
        ' The surgeon is replaced and the note saved again with the same code. This updates the
        ' note: there is still one note, and its 'SU' staff rows hold only the new name.
        site.PostBack("BtnSurgeon", "TxtSurgeon", "Dr. Other", "hidSurgenCode", "SU2")
        site.PostBack("BtnSave")
        Assert.Contains("ShowError('Info','Data Saved Successfully')", site.Body)
        Assert.Equal(code, site.Field("hidOPNoteCode"))
        Assert.Equal(1, Notes())
        Assert.Equal("Dr. Other", CStr(Exec("SELECT string_agg(doc_name, ',') FROM operation_note_staff WHERE otnote_code = @c AND kind = 'SU'", "c", CInt(code))))
    End Sub

    <Fact>
    Public Sub CancelBringsBackTheSavedNote()
        ' A note stored directly, with remarks and one surgeon.
        Dim code As Integer = CInt(Exec("INSERT INTO operation_notes (pt_no, opip, ot_date, remarks) VALUES (@p, 'IP', '2026-04-01', 'Kept') RETURNING otnote_code", "p", pt))
        Exec("INSERT INTO operation_note_staff VALUES (@c, 'SU', 0, 'X1', 'Dr. Kept', 2, 'U1')", "c", code)
        Dim site As Site = OpenPage()
        site.PostBack("BtnSurgeon", "TxtSurgeon", "Dr. Extra", "hidSurgenCode", "X2")
        ' Cancel drops the unsaved surgeon and remarks and reloads the stored note. Its date is
        ' shown as dd/MM/yyyy.
        site.PostBack("BtnCancel", "txtRemarks", "Changed")
        Assert.Equal("Kept", site.Field("txtRemarks"))
        Assert.Equal("01/04/2026", site.Field("TxtSurgeryDate"))
        Assert.Equal({"Dr. Kept"}, site.Labels("rptSurgeon", "lblSurgeon"))
    End Sub

    <Fact>
    Public Sub FormatOneSavesTheSecondSetOfBoxes()
        ' A doctor whose setting is "1" uses the second set of boxes. Their text goes to their own
        ' columns and comes back when the page is opened again.
        Dim formatOne = NewDoctor("1")
        Dim site As Site = Site.SignedIn()
        site.Open("pt_no=" & pt & "&DoCode=" & formatOne(0) & "&OPIP=IP&TBLMEDI=Y")
        site.PostBack("BtnSurgeon", "TxtSurgeon", "Dr. Cut", "hidSurgenCode", formatOne(0))
        site.PostBack("BtnSave", "TxtSurgeryDate", "12/03/2026", "txtOpProcedure", "first set", "txtProcOpProcedure", "Hernia repair",
                      "txtProcSurgeryDescription", "Mesh", "txtpostopInstructions", "Walk", "txtPreOpDiagnosisFormat1", "Hernia")
        Assert.Contains("Data Saved Successfully", site.Body)
        Assert.Equal("Hernia repair|Mesh|Walk|Hernia", CStr(Exec("SELECT oprprocedure || '|' || desc_proc || '|' || onc_postopinstructions || '|' || preoper FROM operation_notes WHERE pt_no = @p", "p", pt)))
        site.Open("pt_no=" & pt & "&DoCode=" & formatOne(0) & "&OPIP=IP&TBLMEDI=Y")
        Assert.Equal("Hernia repair", site.Field("txtProcOpProcedure"))
        Assert.Equal("Walk", site.Field("txtpostopInstructions"))
    End Sub

    <Fact>
    Public Sub DeleteOpNotesRemovesTheNoteAndItsLists()
        ' A note with one staff row and one implant row.
        Dim code As Integer = CInt(Exec("INSERT INTO operation_notes (pt_no, opip, ot_date) VALUES (@p, 'IP', '2026-04-01') RETURNING otnote_code", "p", pt))
        Exec("INSERT INTO operation_note_staff VALUES (@c, 'SU', 0, 'X1', 'Dr. Gone', 2, 'U1'); INSERT INTO operation_note_implants VALUES (@c, 0, 'IM', 'Plate', '1', '1', 'U1')", "c", code)
        Dim site As Site = OpenPage()
        ' DeleteOpNotes is a page method that answers "True". It removes the note together with
        ' its staff and implant rows.
        Assert.Equal("{""d"":""True""}", site.CallMethod("DeleteOpNotes", "{""paramData"":{""OtCode"":""" & code & """}}"))
        Assert.Equal(0, Notes())
        Assert.Equal(0, Count("SELECT count(*) FROM operation_note_staff WHERE otnote_code = @c", "c", code) + Count("SELECT count(*) FROM operation_note_implants WHERE otnote_code = @c", "c", code))
        site.Open("pt_no=" & pt & "&DoCode=" & doctor(0) & "&OPIP=IP")
        ' After the delete, opening the page gives an empty note code, not the "0" that BtnNew
        ' sets.
        Assert.Equal("", site.Field("hidOPNoteCode"))
    End Sub

    <Fact>
    Public Sub TemplatesListThoseOfTheDoctorsDepartments()
        ' A second doctor in a department of its own.
        Dim second = NewDoctor()
        ' Procedure templates for both departments, one for another department, and one findings
        ' template for the first department.
        Exec("INSERT INTO operation_templates (op_type, dp_code, operat_name, opdesc) VALUES ('OPPROCEDURE', @a, 'Hernia repair', 'Mesh repair'), " &
             "('OPPROCEDURE', @b, 'Lap chole', 'Four ports, surgeon''s choice'), ('OPPROCEDURE', 'ELSEWHERE', 'Not ours', 'x'), ('OPFINDINGS', @a, '', 'Clear field')",
             "a", doctor(1), "b", second(1))
        Dim site As Site = OpenPage()
        ' DoCode may hold several doctor codes separated by commas. Templates of the given type
        ' are listed for each of their departments.
        Dim answer As String = site.CallMethod("load_Templates", "{""paramData"":{""DoCode"":""" & doctor(0) & "," & second(0) & """,""type"":""OPPROCEDURE""}}")
        Assert.Contains("Hernia repair", answer)
        Assert.Contains("Lap chole", answer)
        Assert.DoesNotContain("Not ours", answer)
        Assert.DoesNotContain("Clear field", answer)
        ' The description is in each hidden hidTempDesc input. The answer is JSON-escaped, so it
        ' is unescaped first, and the doubled quote in the SQL comes back as one apostrophe.
        Assert.Contains("Four ports, surgeon's choice", Regex.Matches(Regex.Unescape(answer), "<input type='hidden' id='hidTempDesc'[^>]*>").Cast(Of Match)().Select(Function(m) Site.Attributes(m.Value)("value")))
        answer = site.CallMethod("load_Templates", "{""paramData"":{""DoCode"":""" & doctor(0) & """,""type"":""OPFINDINGS""}}")
        Assert.Contains("Clear field", answer)
        Assert.DoesNotContain("Mesh repair", answer)
        ' The trigger beside the post-operative instructions asks for the text area's own type.
        Dim box = Site.Attributes(Regex.Match(site.Body, "<textarea[^>]*txtpostopInstructions[^>]*>").Value)
        ' The trigger div's data-type must equal the text area's data-templtype.
        Assert.Equal(box("data-templtype"), Site.Attributes(Regex.Match(site.Body, "<div id=""DivpostopInstructions""[^>]*>").Value)("data-type"))
    End Sub
End Class
