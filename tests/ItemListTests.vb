''' <summary>The team and item lists, added to and removed from on the page.</summary>
Public Class ItemListTests

    ''' <summary>Each list: repeater, add button, label id, then the fields of one entry (name box, code box, ...).</summary>
    Private Shared ReadOnly Lists As String()() = {
        New String() {"rptSurgeon", "BtnSurgeon", "lblSurgeon", "TxtSurgeon", "hidSurgenCode"},
        New String() {"RptAssistants", "BtnAssistants", "lblAssistants", "TxtAssistants", "hidAssistantsCode"},
        New String() {"RptScrub", "BtnScrub", "lblScrub", "TxtScrubNurse", "hidScrubNurseCode"},
        New String() {"RptCirc", "BtnCirculating", "lblCirc", "TxtCirculating", "hidCirculatingCode"},
        New String() {"RptAnaesthasiologist", "BtnAnaesthasiologist", "lblAnaesthasiologist", "TxtAnaesthasiologist", "hidAnaesthasiologistCode"},
        New String() {"RptAnaesthasia", "BtnAnaesthasia", "lblAnaesthasia", "TxtAnaesthasia", "hidAnaesthasiaCode"},
        New String() {"RptWound", "BtnWound", "lblWound", "TxtWound", "hidWoundCode", "TxtStuture", "hidStutureCode"},
        New String() {"RptImplants", "BtnImplants", "lblImplants", "TxtImplants", "hidImplantsCode", "TxtSize", "", "TxtNo", ""},
        New String() {"rptProcedure", "BtnNameofProcd", "lblProcedure", "txtNameofProcedure", "hidProcedureCOde"}}

    ''' <summary>The fields of one entry: names "First"/"Second", codes C1/C2, size and number likewise.</summary>
    Private Shared Function Entry(ByVal list As String(), ByVal n As Integer) As String()
        ' Builds the posted field pairs for entry n of a list. For the implant list and n = 1 it
        ' gives TxtImplants "First", hidImplantsCode "C1", TxtSize "TxtSize1" and TxtNo "TxtNo1".
        Dim fields As New List(Of String)
        ' From index 3 the list holds pairs of a name box and a code box. The first name is First
        ' or Second, and any other box gets its own id followed by n.
        For i As Integer = 3 To list.Length - 1 Step 2
            fields.Add(list(i)) : fields.Add(If(i = 3, If(n = 1, "First", "Second"), list(i) & n))
            ' Both statements after Then belong to the If, so an empty code-box id adds no code
            ' field.
            If list(i + 1) <> "" Then fields.Add(list(i + 1)) : fields.Add("C" & n)
        Next
        Return fields.ToArray()
    End Function

    Private Shared Function OpenPage() As Site
        Dim site As Site = Site.SignedIn()
        ' Each page is opened for a new patient and a new doctor, so no saved note or list is
        ' loaded.
        site.Open("pt_no=" & NewCode("P") & "&DoCode=" & NewDoctor()(0) & "&OPIP=IP&TBLMEDI=Y")
        Return site
    End Function

    <Fact>
    Public Sub EachListAddsEntriesAndRemovesTheOneClicked()
        Dim site As Site = OpenPage()
        ' One page holds all the lists at once, so adding to or removing from one list must leave
        ' the others as they are.
        For Each list As String() In Lists
            ' Two entries are added, and then the first row's delete (ctl01) is clicked. Only
            ' "Second" must remain.
            site.PostBack(list(1), Entry(list, 1))
            site.PostBack(list(1), Entry(list, 2))
            Assert.Equal({"First", "Second"}, site.Labels(list(0), list(2)))
            Dim button As String = list(0) & "$ctl01$imgDelete"
            site.PostBack(button, button & ".x", "1", button & ".y", "1")
            Assert.Equal({"Second"}, site.Labels(list(0), list(2)))
        Next
        ' The implant left keeps its size and number.
        Assert.Equal({"TxtSize2"}, site.Labels("RptImplants", "LblImplantsSize"))
        ' The kept row is the second entry. Its own size, number, code and suture must stay, not
        ' those of the removed row.
        Assert.Equal({"TxtNo2"}, site.Labels("RptImplants", "LblImplantsNo"))
        Assert.Equal({"C2"}, site.RowValues("RptImplants", "rptImplantsCode"))
        Assert.Equal({"TxtStuture2"}, site.Labels("RptWound", "LblStuture"))
    End Sub

    <Fact>
    Public Sub AnEntryWithoutItsCodeOrAlreadyListedIsRefused()
        Dim site As Site = OpenPage()
        ' Warnings in the same order as Lists: the first is for a name without a code, the second
        ' for a duplicate entry.
        Dim warnings As String()() = {
            New String() {"Enter Valid Surgeon Name.", "Surgeon Already Selected"},
            New String() {"Enter Valid Assistants Name.", "Assistant Already Selected"},
            New String() {"Enter Valid Scrub Nurse Name.", "Scrub Nurse Already Selected"},
            New String() {"Enter Valid Circulating Nurse Name.", "Circulating Nurse Already Selected"},
            New String() {"Enter Valid Anesthesiologist Name.", "Anesthesiologist Already Selected"},
            New String() {"Enter Valid Anesthesia Name.", "Anesthesia Already Selected"},
            New String() {"Enter Valid Wound Closure/Suture Material Name.", "Wound Closure & Suture Material Already Selected"},
            New String() {"Enter Valid Implants Name.", "Implants Already Selected"},
            New String() {"Enter Valid Procedure Name.", "Procedure Already Selected"}}
        For i As Integer = 0 To Lists.Length - 1
            Dim list As String() = Lists(i)
            Dim withoutCode As String() = Entry(list, 1)
            ' Index 3 of Entry is the code value C1. Blanking it posts a name with no code, which
            ' is refused, and the list stays empty.
            withoutCode(3) = ""
            site.PostBack(list(1), withoutCode)
            Assert.Contains("ShowError('Warning','" & warnings(i)(0) & "')", site.Body)
            Assert.Empty(site.Labels(list(0), list(2)))
            ' The same entry posted twice gives the duplicate warning and leaves one label.
            site.PostBack(list(1), Entry(list, 1))
            site.PostBack(list(1), Entry(list, 1))
            Assert.Contains("ShowError('Warning','" & warnings(i)(1) & "')", site.Body)
            Assert.Equal({"First"}, site.Labels(list(0), list(2)))
        Next
        ' An empty procedure name gets its own warning, apart from the missing-code one.
        site.PostBack("BtnNameofProcd", "txtNameofProcedure", "")
        Assert.Contains("ShowError('Warning','Enter name of procedure.')", site.Body)
    End Sub
End Class
