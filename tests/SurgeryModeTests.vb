''' <summary>Surgery mode (Surgery=Y), where the patient's surgery list fills the note.</summary>
Public Class SurgeryModeTests

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets a fresh doctor and patient and
    ''' sees only its own surgeries.
    ''' </summary>
    Private ReadOnly doctor As String() = NewDoctor()
    Private ReadOnly pt As String = NewCode("P")

    ''' <summary>A surgery of the patient in hospital H1, with its team and anaesthesia; returns its number.</summary>
    Private Function NewSurgery(ByVal start As String, ByVal finish As String, ByVal team As String(,), ByVal anaesthesia As String) As Integer
        ' srd_date and start_time both take the start value; RETURNING gives the surgery number
        ' that the team, the anaesthesia and the later assertions use.
        Dim sr As Integer = CInt(Exec("INSERT INTO surgeries (sr_code, ho_code, pt_no, surgdesc, do_code, srd_date, start_time, end_time) " &
                                      "VALUES ('SR1', 'H1', @p, 'Laparotomy', @d, @s::timestamp, @s::timestamp, @e::timestamp) RETURNING sr_slno",
                                      "p", pt, "d", doctor(0), "s", start, "e", finish))
        ' Each team row holds a role code, a position and a name, and each member is added as a
        ' doctor with a new code.
        For i As Integer = 0 To team.GetLength(0) - 1
            Dim code As String = NewCode("T")
            Exec("INSERT INTO doctors VALUES (@c, @n, 'X')", "c", code, "n", team(i, 2))
            Exec("INSERT INTO surgery_team VALUES (@sr, 'H1', @e, @t, @c)", "sr", sr, "e", team(i, 0), "t", team(i, 1), "c", code)
        Next
        Dim asCode As String = NewCode("AS")
        ' Two statements run in one call, adding the anaesthesia type and linking it to the
        ' surgery.
        Exec("INSERT INTO anaesthesia_types VALUES (@a, @n); INSERT INTO surgery_anaesthesia VALUES (@sr, @a)", "a", asCode, "n", anaesthesia, "sr", sr)
        Return sr
    End Function

    Private Function OpenPage() As Site
        Dim site As Site = Site.SignedIn()
        ' Surgery=Y turns on the mode these tests cover.
        site.Open("pt_no=" & pt & "&DoCode=" & doctor(0) & "&OPIP=IP&TBLMEDI=Y&Surgery=Y")
        Return site
    End Function

    <Fact>
    Public Sub WithoutSurgeriesThePageShowsNoData()
        Dim site As Site = OpenPage()
        ' With no surgeries on record, the page script shows the no-data panel and the surgery
        ' repeater has no rows.
        Assert.Contains("$('#divNoData').show();", site.Body)
        Assert.Empty(site.RowValues("RptTestStatusMainList", "hidSurno"))
    End Sub

    <Fact>
    Public Sub TickedSurgeriesFillTheDatesAndTeamAndAreSavedWithTheNote()
        Dim sr As Integer = NewSurgery("2026-05-04 09:10", "2026-05-04 11:25", {
            {"SR", "CHEIFSURG", "Dr. Chief"}, {"SR", "ASTSURG", "Dr. Second"}, {"AN", "ANAS", "Dr. Gas"}, {"SN", "NONE", "Sister Scrub"}, {"CN", "NONE", "Sister Run"}}, "Spinal")
        Dim site As Site = OpenPage()
        Assert.Contains("$('#divNoData').hide();", site.Body)
        Assert.Equal({sr.ToString()}, site.RowValues("RptTestStatusMainList", "hidSurno"))
        Assert.Contains("Laparotomy", site.Body)
        ' Every row click handler whose name ends in "details(this);" must be DisplayDetails.
        Assert.Equal({"DisplayDetails(this);"}, Regex.Matches(site.Body, "onclick=""(\w*details\(this\);)""", RegexOptions.IgnoreCase).Cast(Of Match)().Select(Function(m) m.Groups(1).Value).Distinct())

        ' Ticking the first row (ctl01) and posting btnRowClick fills the note from that surgery;
        ' 2026-05-04 09:10 appears as "04/05/2026 09:10 AM".
        site.PostBack("", "RptTestStatusMainList$ctl01$checkSur", "on", "btnRowClick", "")
        Assert.Equal("04/05/2026", site.Field("TxtSurgeryDate"))
        Assert.Equal("04/05/2026 09:10 AM", site.Field("TxtStartDate"))
        Assert.Equal("04/05/2026 11:25 AM", site.Field("TxtEndDate"))
        Assert.Equal({"Dr. Chief"}, site.Labels("rptSurgeon", "lblSurgeon"))
        Assert.Equal({"Dr. Second"}, site.Labels("RptAssistants", "lblAssistants"))
        Assert.Equal({"Dr. Gas"}, site.Labels("RptAnaesthasiologist", "lblAnaesthasiologist"))
        Assert.Equal({"Sister Scrub"}, site.Labels("RptScrub", "lblScrub"))
        Assert.Equal({"Sister Run"}, site.Labels("RptCirc", "lblCirc"))
        Assert.Equal({"Spinal"}, site.Labels("RptAnaesthasia", "lblAnaesthasia"))

        ' Saving with the row still ticked should store the link to the surgery in
        ' operation_note_procedures.
        site.PostBack("BtnSave", "RptTestStatusMainList$ctl01$checkSur", "on")
        Assert.Contains("Data Saved Successfully", site.Body)
        Assert.Equal(sr, CInt(Exec("SELECT p.sr_slno FROM operation_note_procedures p JOIN operation_notes n USING (otnote_code) WHERE n.pt_no = @p", "p", pt)))
        ' A new session opens the page again, so the ticked row and the anaesthesia must come from
        ' what was saved.
        site = OpenPage()
        Assert.Equal("on", site.Field("RptTestStatusMainList$ctl01$checkSur"))
        Assert.Equal({"Spinal"}, site.Labels("RptAnaesthasia", "lblAnaesthasia"))
    End Sub

    <Fact>
    Public Sub SurgeriesMoreThanADayApartCannotShareANote()
        ' These surgeries are on the 4th and the 6th, two days apart.
        NewSurgery("2026-05-04 09:00", "2026-05-04 10:00", {{"SR", "CHEIFSURG", "Dr. Chief"}}, "General")
        NewSurgery("2026-05-06 09:00", "2026-05-06 10:00", {{"SR", "CHEIFSURG", "Dr. Later"}}, "General")
        Dim site As Site = OpenPage()
        ' Rows follow start time, so ctl01 and ctl02 are the 4th and the 6th, and choosing both
        ' should bring the warning.
        site.PostBack("", "RptTestStatusMainList$ctl01$checkSur", "on", "RptTestStatusMainList$ctl02$checkSur", "on", "btnRowClick", "")
        Assert.Contains("ShowError('Warning','Cannot add operation notes')", site.Body)
        ' A third surgery on the evening of the 6th becomes row ctl03 once the page is opened
        ' again.
        NewSurgery("2026-05-06 20:00", "2026-05-06 21:00", {{"SR", "CHEIFSURG", "Dr. Evening"}}, "General")
        site.Open("pt_no=" & pt & "&DoCode=" & doctor(0) & "&OPIP=IP&TBLMEDI=Y&Surgery=Y")
        ' The two surgeries on the 6th are eleven hours apart and may share a note, and the start
        ' date is the earlier one, 09:00.
        site.PostBack("", "RptTestStatusMainList$ctl02$checkSur", "on", "RptTestStatusMainList$ctl03$checkSur", "on", "btnRowClick", "")
        Assert.DoesNotContain("Cannot add operation notes", site.Body)
        Assert.Equal("06/05/2026 09:00 AM", site.Field("TxtStartDate"))
        ' The names are sorted first, so the test does not depend on the order in which the
        ' surgeons are listed.
        Assert.Equal({"Dr. Evening", "Dr. Later"}, site.Labels("rptSurgeon", "lblSurgeon").OrderBy(Function(n) n).ToArray())
    End Sub
End Class
