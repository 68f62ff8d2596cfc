Option Strict On
Option Explicit On


Partial Public Class EMR_OperationNotes
    Inherits System.Web.UI.Page

    '''<summary>
    '''TxtStartTourn control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TxtStartTourn As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''TxtEndTourn control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TxtEndTourn As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''TblTourniquetDurtn control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TblTourniquetDurtn As Global.System.Web.UI.HtmlControls.HtmlTable

    '''<summary>
    '''CmbOttable control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents CmbOttable As Global.System.Web.UI.HtmlControls.HtmlSelect

    '''<summary>
    '''TblTrOTTbl control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TblTrOTTbl As Global.System.Web.UI.HtmlControls.HtmlTableRow

    '''<summary>
    '''CmbPosition control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents CmbPosition As Global.System.Web.UI.HtmlControls.HtmlSelect

    '''<summary>
    '''CmbIntraOperative control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents CmbIntraOperative As Global.System.Web.UI.HtmlControls.HtmlSelect

    '''<summary>
    '''CmbDrainType control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents CmbDrainType As Global.System.Web.UI.HtmlControls.HtmlSelect

    '''<summary>
    '''CmbDressings control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents CmbDressings As Global.System.Web.UI.HtmlControls.HtmlSelect

    '''<summary>
    '''TblTrDressings control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TblTrDressings As Global.System.Web.UI.HtmlControls.HtmlTableRow

    '''<summary>
    '''txtOpProcedure control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtOpProcedure As Global.System.Web.UI.HtmlControls.HtmlTextArea

    '''<summary>
    '''TrOpPrcd control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TrOpPrcd As Global.System.Web.UI.HtmlControls.HtmlTableRow

    '''<summary>
    '''txtDescription control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtDescription As Global.System.Web.UI.HtmlControls.HtmlTextArea

    '''<summary>
    '''TrDesc control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TrDesc As Global.System.Web.UI.HtmlControls.HtmlTableRow

    '''<summary>
    '''TxtBloodLose control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TxtBloodLose As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''TxtTransfused control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TxtTransfused As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''CmbBloodgroup control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents CmbBloodgroup As Global.System.Web.UI.HtmlControls.HtmlSelect

    '''<summary>
    '''OptBiopsyYes control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents OptBiopsyYes As Global.System.Web.UI.HtmlControls.HtmlInputRadioButton

    '''<summary>
    '''OptBiopsyNo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents OptBiopsyNo As Global.System.Web.UI.HtmlControls.HtmlInputRadioButton

    '''<summary>
    '''OptFrozenYes control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents OptFrozenYes As Global.System.Web.UI.HtmlControls.HtmlInputRadioButton

    '''<summary>
    '''OptFrozenNo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents OptFrozenNo As Global.System.Web.UI.HtmlControls.HtmlInputRadioButton

    '''<summary>
    '''OptCultureYes control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents OptCultureYes As Global.System.Web.UI.HtmlControls.HtmlInputRadioButton

    '''<summary>
    '''OptCultureNo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents OptCultureNo As Global.System.Web.UI.HtmlControls.HtmlInputRadioButton

    '''<summary>
    '''TdSuturdtoSkin control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TdSuturdtoSkin As Global.System.Web.UI.HtmlControls.HtmlTableCell

    '''<summary>
    '''OptSuturedYes control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents OptSuturedYes As Global.System.Web.UI.HtmlControls.HtmlInputRadioButton

    '''<summary>
    '''TdSuturdtoSkinY control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TdSuturdtoSkinY As Global.System.Web.UI.HtmlControls.HtmlTableCell

    '''<summary>
    '''OptSuturedNo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents OptSuturedNo As Global.System.Web.UI.HtmlControls.HtmlInputRadioButton

    '''<summary>
    '''TdSuturdtoSkinN control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TdSuturdtoSkinN As Global.System.Web.UI.HtmlControls.HtmlTableCell

    '''<summary>
    '''TxtNoDrain control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TxtNoDrain As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtPreOpDiagnosis control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtPreOpDiagnosis As Global.System.Web.UI.HtmlControls.HtmlTextArea

    '''<summary>
    '''txtPostOpDiagnosis control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtPostOpDiagnosis As Global.System.Web.UI.HtmlControls.HtmlTextArea

    '''<summary>
    '''txtApproach control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtApproach As Global.System.Web.UI.HtmlControls.HtmlTextArea

    '''<summary>
    '''UpdatePanel2 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents UpdatePanel2 As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''tab2 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents tab2 As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''txtNameofProcedure control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtNameofProcedure As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''BtnNameofProcd control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents BtnNameofProcd As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''rptProcedure control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rptProcedure As Global.System.Web.UI.WebControls.Repeater

    '''<summary>
    '''CmbSpecimens control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents CmbSpecimens As Global.System.Web.UI.HtmlControls.HtmlSelect

    '''<summary>
    '''trProcdHGI control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents trProcdHGI As Global.System.Web.UI.HtmlControls.HtmlTableRow

    '''<summary>
    '''txtOpProcedureGI control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtOpProcedureGI As Global.System.Web.UI.HtmlControls.HtmlTextArea

    '''<summary>
    '''trProcdDGI control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents trProcdDGI As Global.System.Web.UI.HtmlControls.HtmlTableRow

    '''<summary>
    '''TxtOpFindings control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TxtOpFindings As Global.System.Web.UI.HtmlControls.HtmlTextArea

    '''<summary>
    '''TxtCourseSurgery control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TxtCourseSurgery As Global.System.Web.UI.HtmlControls.HtmlTextArea

    '''<summary>
    '''TxtWound control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TxtWound As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''TxtStuture control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TxtStuture As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''BtnWound control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents BtnWound As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''RptWound control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents RptWound As Global.System.Web.UI.WebControls.Repeater

    '''<summary>
    '''TxtImplants control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TxtImplants As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''TxtSize control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TxtSize As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''TxtNo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TxtNo As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''BtnImplants control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents BtnImplants As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''RptImplants control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents RptImplants As Global.System.Web.UI.WebControls.Repeater

    '''<summary>
    '''DivImplantsUsed control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents DivImplantsUsed As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''ChkSponge control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ChkSponge As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox

    '''<summary>
    '''txtSpongeCount control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtSpongeCount As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtSpongeWhom control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtSpongeWhom As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''ChkAdmitted control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ChkAdmitted As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox

    '''<summary>
    '''CmbTransfer control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents CmbTransfer As Global.System.Web.UI.HtmlControls.HtmlSelect

    '''<summary>
    '''CmbRecovery control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents CmbRecovery As Global.System.Web.UI.HtmlControls.HtmlSelect

    '''<summary>
    '''TxtPreparedBy control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TxtPreparedBy As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''UpdatePanel3 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents UpdatePanel3 As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''tab3 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents tab3 As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''UpdatePanel4 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents UpdatePanel4 As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''tab4 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents tab4 As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''ChkFat control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ChkFat As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox

    '''<summary>
    '''optFatdone control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents optFatdone As Global.System.Web.UI.HtmlControls.HtmlInputRadioButton

    '''<summary>
    '''optFatNotdone control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents optFatNotdone As Global.System.Web.UI.HtmlControls.HtmlInputRadioButton

    '''<summary>
    '''ChkPatellar control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ChkPatellar As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox

    '''<summary>
    '''OptPatellarDone control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents OptPatellarDone As Global.System.Web.UI.HtmlControls.HtmlInputRadioButton

    '''<summary>
    '''OptPatellarNotDone control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents OptPatellarNotDone As Global.System.Web.UI.HtmlControls.HtmlInputRadioButton

    '''<summary>
    '''ChkKlebish control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ChkKlebish As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox

    '''<summary>
    '''OptKlebishDone control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents OptKlebishDone As Global.System.Web.UI.HtmlControls.HtmlInputRadioButton

    '''<summary>
    '''OptKlebishNotDone control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents OptKlebishNotDone As Global.System.Web.UI.HtmlControls.HtmlInputRadioButton

    '''<summary>
    '''ChkLateral control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ChkLateral As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox

    '''<summary>
    '''OptLateralDone control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents OptLateralDone As Global.System.Web.UI.HtmlControls.HtmlInputRadioButton

End Class
