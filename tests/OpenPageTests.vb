<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Opening the page.</summary>
Public Class OpenPageTests

    ''' <summary>
    ''' Draws a random integer in Postgres so the rows each test inserts carry texts of their own,
    ''' such as "Table 123", and the assertions find them among rows other runs left behind.
    ''' </summary>
    Private Shared Function NewId() As Integer
        Return CInt(Db.Exec("SELECT (floor(random() * 1000000000))::int"))
    End Function

    ''' <summary>
    ''' Every lookup list gets one row, and the specimen and drain lists each get a second row tied
    ''' to another code, so the test shows which rows the page keeps for this doctor.
    ''' </summary>
    <Fact>
    Public Sub OpeningBindsTheListsTheDoctorsSettingsAndTheLatestNote()
        ' The doctor's second element is the code the page must echo in hidDeptCode.
        Dim doctor = NewDoctor("1")
        Dim pt As String = NewCode("P"), other As String = NewCode("DP")
        Dim id As Integer = NewId()
        Exec("INSERT INTO ot_tables VALUES (@i, @t)", "i", id, "t", "Table " & id)
        Exec("INSERT INTO positions VALUES (@i, @t)", "i", id, "t", "Position " & id)
        Exec("INSERT INTO intra_operative_investigations VALUES (@i, @t)", "i", id, "t", "Frozen " & id)
        ' The second row carries the other code instead of the doctor's department, and the
        ' assertions expect it to be left out of CmbSpecimens.
        Exec("INSERT INTO specimens VALUES (@i, @t, @p), (@j, @u, @o)", "i", id, "t", "Specimen " & id, "p", doctor(1), "j", id + 1, "u", "Other specimen " & id, "o", other)
        Exec("INSERT INTO drain_types VALUES (@i, @t, @p), (@j, @u, @o)", "i", id, "t", "Drain " & id, "p", doctor(1), "j", id + 1, "u", "Other drain " & id, "o", other)
        Exec("INSERT INTO dressings VALUES (@i, @t)", "i", id, "t", "Dressing " & id)
        Exec("INSERT INTO room_types VALUES (@i, @t)", "i", "R" & id, "t", "Ward " & id)
        Exec("INSERT INTO recoveries VALUES (@i, @t)", "i", id, "t", "Recovery " & id)
        Exec("INSERT INTO blood_groups VALUES (@i, @t)", "i", "B" & id, "t", "AB+" & id)
        ' Pairs hospital H1 and user U1, the values Site.SignedIn posts, with the template-image
        ' menu, so the page should set hdnRights to "Y".
        Exec("INSERT INTO user_menus VALUES ('H1', 'U1', 'WE', 'S', 'OPERATION_TEMPLATEIMAGE_ATTACH')")
        ' The older note has a start time and the newer one does not, so the history should read
        ' "05 Jan 2026 09:30 AM" for the first and just "10 Feb 2026" for the second.
        Exec("INSERT INTO operation_notes (pt_no, do_code, opip, ot_date, otstarttime, oprprocedure) VALUES (@p, @d, 'IP', '2026-01-05', '2026-01-05 09:30', 'Older note')", "p", pt, "d", doctor(0))
        ' RETURNING hands back the generated note code, which the page must load as hidOPNoteCode
        ' and which the staff row below refers to.
        Dim latest As Integer = CInt(Exec("INSERT INTO operation_notes (pt_no, do_code, opip, ot_date, oprprocedure, estbloodloss) VALUES (@p, @d, 'IP', '2026-02-10', 'Appendicectomy', 250) RETURNING otnote_code", "p", pt, "d", doctor(0)))
        ' An 'SU' staff row on the latest note is what the test expects to see in the rptSurgeon
        ' repeater.
        Exec("INSERT INTO operation_note_staff VALUES (@c, 'SU', 0, @d, 'Dr. Latest', 2, 'U1')", "c", latest, "d", doctor(0))

        Dim site As Site = Site.SignedIn()
        site.Open("pt_no=" & pt & "&DoCode=" & doctor(0) & "&OPIP=IP&TBLMEDI=Y")

        Assert.Contains("Table " & id, site.Options("CmbOttable"))
        Assert.Contains("Position " & id, site.Options("CmbPosition"))
        Assert.Contains("Frozen " & id, site.Options("CmbIntraOperative"))
        Assert.Contains("Specimen " & id, site.Options("CmbSpecimens"))
        Assert.DoesNotContain("Other specimen " & id, site.Options("CmbSpecimens"))
        Assert.Contains("Drain " & id, site.Options("CmbDrainType"))
        Assert.DoesNotContain("Other drain " & id, site.Options("CmbDrainType"))
        Assert.Contains("Dressing " & id, site.Options("CmbDressings"))
        Assert.Contains("Ward " & id, site.Options("CmbTransfer"))
        Assert.Contains("Recovery " & id, site.Options("CmbRecovery"))
        Assert.Contains("AB+" & id, site.Options("CmbBloodgroup"))
        ' The expected "1" is the same value that was passed to NewDoctor.
        Assert.Equal("1", site.Field("hdnOperationFormat"))
        Assert.Equal(doctor(1), site.Field("hidDeptCode"))
        Assert.Equal("Y", site.Field("hdnRights"))
        ' The previous notes, newest first, and the newest loaded into the form.
        Assert.Matches("data-OTCode='" & latest & "'.*10 Feb 2026.*05 Jan 2026 09:30 AM", site.Body.Replace(vbCrLf, " "))
        ' 2026-02-10 is shown day first as "10/02/2026", and the estimated blood loss of 250 fills
        ' TxtBloodLose.
        Assert.Equal(latest.ToString(), site.Field("hidOPNoteCode"))
        Assert.Equal("10/02/2026", site.Field("TxtSurgeryDate"))
        Assert.Equal("250", site.Field("TxtBloodLose"))
        Assert.Equal("Appendicectomy", site.Field("txtOpProcedure"))
        Assert.Equal({"Dr. Latest"}, site.Labels("rptSurgeon", "lblSurgeon"))
    End Sub

    ''' <summary>
    ''' One session opens the page twice, and each Open replaces Body, so the second half checks
    ''' only the layout without PageFor and CallFrom.
    ''' </summary>
    <Fact>
    Public Sub GiLayoutHidesTheGiRowsAndCrdShowsTheCloseButtonOtherwiseTheOtTablesShow()
        Dim doctor = NewDoctor()
        Dim id As Integer = NewId()
        Exec("INSERT INTO ot_tables VALUES (@i, @t)", "i", id, "t", "Table " & id)
        Dim site As Site = Site.SignedIn()
        site.Open("pt_no=" & NewCode("P") & "&DoCode=" & doctor(0) & "&OPIP=OP&PageFor=GI&CallFrom=CRD")
        Assert.Contains("id=""DivRightCloseButton""", site.Body)
        Assert.Contains("id=""trProcdHGI""", site.Body)
        ' Each id should be missing from the markup entirely, not merely hidden.
        For Each hidden As String In {"TblTourniquet", "TblTrOTTbl", "TblTrDressings", "DivImplantsUsed", "TrOpPrcd", "TrDesc", "RemarksEntries"}
            Assert.DoesNotContain("id=""" & hidden & """", site.Body)
        Next
        ' This time TBLMEDI=N and no GI or CRD flags are passed, and the OT tables still list the
        ' inserted table.
        site.Open("pt_no=" & NewCode("P") & "&DoCode=" & doctor(0) & "&OPIP=OP&TBLMEDI=N")
        Assert.Contains("Table " & id, site.Options("CmbOttable"))
        Assert.DoesNotContain("id=""DivRightCloseButton""", site.Body)
        Assert.DoesNotContain("id=""trProcdHGI""", site.Body)
        Assert.Contains("id=""DivImplantsUsed""", site.Body)
    End Sub

    <Fact>
    Public Sub WithoutASignedInUserThePageSendsYouToSignIn()
        ' A new Site has no sign-in cookie, and Send does not follow redirects after a GET, so
        ' Location keeps the redirect target and Body holds only the redirect answer.
        Dim site As New Site()
        site.Open("pt_no=P1&DoCode=D1")
        Assert.StartsWith("/Login.aspx?ReturnUrl=%2fEMR%2fOperationNotes.aspx", site.Location)
        Assert.DoesNotContain("formOpNotes", site.Body)
    End Sub
End Class
