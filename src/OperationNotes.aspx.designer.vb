Partial Public Class EMR_OperationNotes
    Inherits System.Web.UI.Page

    Public Sub New()
        _genFn = New GenFunction()
    End Sub

    '''<summary>
    '''ScriptManager1 control.
    '''</summary>
    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager

    '''<summary>
    '''DivRightCloseButton control.
    '''</summary>
    Protected WithEvents DivRightCloseButton As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''divViewVisitDates control.
    '''</summary>
    Protected WithEvents divViewVisitDates As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''hdnChanged control.
    '''</summary>
    Protected WithEvents hdnChanged As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidSurgenCode control.
    '''</summary>
    Protected WithEvents hidSurgenCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidAssistantsCode control.
    '''</summary>
    Protected WithEvents hidAssistantsCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidCirculatingCode control.
    '''</summary>
    Protected WithEvents hidCirculatingCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidScrubNurseCode control.
    '''</summary>
    Protected WithEvents hidScrubNurseCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidAnaesthasiologistCode control.
    '''</summary>
    Protected WithEvents hidAnaesthasiologistCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidAnaesthasiaCode control.
    '''</summary>
    Protected WithEvents hidAnaesthasiaCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidStutureCode control.
    '''</summary>
    Protected WithEvents hidStutureCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidImplantsCode control.
    '''</summary>
    Protected WithEvents hidImplantsCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidWoundCode control.
    '''</summary>
    Protected WithEvents hidWoundCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''btnotcode control.
    '''</summary>
    Protected WithEvents btnotcode As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''hidPreparedByCode control.
    '''</summary>
    Protected WithEvents hidPreparedByCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidSurCode control.
    '''</summary>
    Protected WithEvents hidSurCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidNurCode control.
    '''</summary>
    Protected WithEvents hidNurCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidDeptCode control.
    '''</summary>
    Protected WithEvents hidDeptCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidBloodGroup control.
    '''</summary>
    Protected WithEvents hidBloodGroup As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidProcedureCOde control.
    '''</summary>
    Protected WithEvents hidProcedureCOde As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnImgEditor control.
    '''</summary>
    Protected WithEvents hdnImgEditor As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnImageSlno control.
    '''</summary>
    Protected WithEvents hdnImageSlno As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnOperationFormat control.
    '''</summary>
    Protected WithEvents hdnOperationFormat As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnSelectedSrc control.
    '''</summary>
    Protected WithEvents hdnSelectedSrc As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnRights control.
    '''</summary>
    Protected WithEvents hdnRights As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''tabSurgeryTeam control.
    '''</summary>
    Protected WithEvents tabSurgeryTeam As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''tabOperDiag control.
    '''</summary>
    Protected WithEvents tabOperDiag As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''tabOperFindings control.
    '''</summary>
    Protected WithEvents tabOperFindings As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''tabRemarks control.
    '''</summary>
    Protected WithEvents tabRemarks As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''tabProcAndDiag control.
    '''</summary>
    Protected WithEvents tabProcAndDiag As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''tabImages control.
    '''</summary>
    Protected WithEvents tabImages As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''HdnSurgNum control.
    '''</summary>
    Protected WithEvents HdnSurgNum As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidOPNoteCode control.
    '''</summary>
    Protected WithEvents hidOPNoteCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnNew control.
    '''</summary>
    Protected WithEvents hdnNew As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnMindte control.
    '''</summary>
    Protected WithEvents hdnMindte As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnMaxdte control.
    '''</summary>
    Protected WithEvents hdnMaxdte As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnsurgno control.
    '''</summary>
    Protected WithEvents hdnsurgno As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnchkname control.
    '''</summary>
    Protected WithEvents hdnchkname As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnchkid control.
    '''</summary>
    Protected WithEvents hdnchkid As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdncheck control.
    '''</summary>
    Protected WithEvents hdncheck As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''RptTestStatusMainList control.
    '''</summary>
    Protected WithEvents RptTestStatusMainList As Global.System.Web.UI.WebControls.Repeater

    '''<summary>
    '''TxtSurgeryDate control.
    '''</summary>
    Protected WithEvents TxtSurgeryDate As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''TxtStartDate control.
    '''</summary>
    Protected WithEvents TxtStartDate As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''TxtEndDate control.
    '''</summary>
    Protected WithEvents TxtEndDate As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''TxtSurgeon control.
    '''</summary>
    Protected WithEvents TxtSurgeon As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''BtnSurgeon control.
    '''</summary>
    Protected WithEvents BtnSurgeon As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''TxtAssistants control.
    '''</summary>
    Protected WithEvents TxtAssistants As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''BtnAssistants control.
    '''</summary>
    Protected WithEvents BtnAssistants As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''rptSurgeon control.
    '''</summary>
    Protected WithEvents rptSurgeon As Global.System.Web.UI.WebControls.Repeater

    '''<summary>
    '''RptAssistants control.
    '''</summary>
    Protected WithEvents RptAssistants As Global.System.Web.UI.WebControls.Repeater

    '''<summary>
    '''TxtScrubNurse control.
    '''</summary>
    Protected WithEvents TxtScrubNurse As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''BtnScrub control.
    '''</summary>
    Protected WithEvents BtnScrub As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''TxtCirculating control.
    '''</summary>
    Protected WithEvents TxtCirculating As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''BtnCirculating control.
    '''</summary>
    Protected WithEvents BtnCirculating As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''RptScrub control.
    '''</summary>
    Protected WithEvents RptScrub As Global.System.Web.UI.WebControls.Repeater

    '''<summary>
    '''RptCirc control.
    '''</summary>
    Protected WithEvents RptCirc As Global.System.Web.UI.WebControls.Repeater

    '''<summary>
    '''TxtAnaesthasiologist control.
    '''</summary>
    Protected WithEvents TxtAnaesthasiologist As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''BtnAnaesthasiologist control.
    '''</summary>
    Protected WithEvents BtnAnaesthasiologist As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''TxtAnaesthasia control.
    '''</summary>
    Protected WithEvents TxtAnaesthasia As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''BtnAnaesthasia control.
    '''</summary>
    Protected WithEvents BtnAnaesthasia As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''RptAnaesthasiologist control.
    '''</summary>
    Protected WithEvents RptAnaesthasiologist As Global.System.Web.UI.WebControls.Repeater

    '''<summary>
    '''RptAnaesthasia control.
    '''</summary>
    Protected WithEvents RptAnaesthasia As Global.System.Web.UI.WebControls.Repeater

    '''<summary>
    '''UpdatePanel1 control.
    '''</summary>
    Protected WithEvents UpdatePanel1 As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''tab1 control.
    '''</summary>
    Protected WithEvents tab1 As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''OptTourniquetYes control.
    '''</summary>
    Protected WithEvents OptTourniquetYes As Global.System.Web.UI.HtmlControls.HtmlInputRadioButton

    '''<summary>
    '''OptTourniquetNo control.
    '''</summary>
    Protected WithEvents OptTourniquetNo As Global.System.Web.UI.HtmlControls.HtmlInputRadioButton

    '''<summary>
    '''TblTourniquet control.
    '''</summary>
    Protected WithEvents TblTourniquet As Global.System.Web.UI.HtmlControls.HtmlTable

    '''<summary>
    '''ChkDuration control.
    '''</summary>
    Protected WithEvents ChkDuration As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox

    '''<summary>
    '''TxtDuration control.
    '''</summary>
    Protected WithEvents TxtDuration As Global.System.Web.UI.HtmlControls.HtmlInputText

End Class
