<%@ Page Title="" Language="vb" AutoEventWireup="false" MasterPageFile="~/mastertemplate/Mastertemplate.master"
    CodeFile="OperationNotes.aspx.vb" Inherits="EMR_OperationNotes" %>
<%@ MasterType VirtualPath="~/mastertemplate/Mastertemplate.master" %>
<%@ Register TagPrefix="ucl" TagName="patienttree" Src="~/UserControls/PatientTree.ascx" %>

<asp:Content ID="Content2" ContentPlaceHolderID="maincontent" runat="server">
    <asp:ScriptManager ID="ScriptManager1" runat="server">
    </asp:ScriptManager>
    <div id="DivRightCloseButton" style="position: fixed; top: 0px; right: 4px; width: 15px;
        height: 20px; border-bottom-color: white; border-bottom-width: 1px; background-color: rgb(211, 71, 27);">
        <img src="../Img/whiteclose.png" id="btnDialogClose" style="margin-left: -3px;" title="Close">
    </div>
    <div id="divViewVisitDates" class="LGShadow LGBorder">
   
    </div>
    <input type="hidden" id="hdnChanged" />
    <input type="hidden" id="hidSurgenCode" />
    <input type="hidden" id="hidAssistantsCode" />
    <input type="hidden" id="hidCirculatingCode" />
    <input type="hidden" id="hidScrubNurseCode" />
    <input type="hidden" id="hidAnaesthasiologistCode" />
    <input type="hidden" id="hidAnaesthasiaCode" />
    <input type="hidden" id="hidStutureCode" />
    <input type="hidden" id="hidImplantsCode" />
    <input type="hidden" id="hidWoundCode" />
    <input type="button" id="btnotcode" style="display: none;" />
    <input type="hidden" id="hidPreparedByCode" />
    <input type="hidden" id="hidSurCode" />
    <input type="hidden" id="hidNurCode" />
    <input type="hidden" id="hidDeptCode" />
    <input type="hidden" id="hidBloodGroup" />
    <input type="hidden" id="hidProcedureCOde" />
</asp:Content>

<asp:Content ID="Content1" ContentPlaceHolderID="head" Runat="Server">
    <style type="text/css">
        body
        {
            background: #eeeeee;
            font-family: sans-serif;
            text-align: center;
            height: 1000px;
        }

        .selected
        {
            background: #8ec0e5;
            border: #8ec0e5;
            
        }
        #ulOPNotes
        {
            padding: 5px 0 0 5px;
            margin: 5px 0 0 5px;
            
        }
        .recalpnlbtn
        {
            float : right;
        }

        ul
        {
            list-style: none;
        }

        ul#Ul1
        {
            padding: 5px 0 0 5px;
            margin: 5px 0 0 5px;
            height: 28px;
            overflow-x: overlay;
        }
        div#divSecNav
        {
            padding: 0 0 5px 0;
        }
        li#tabProcAndDiag
        {
            width:180px
            }
        ul#ulOPNotes li
        {
            float: left;
            background-color: #65bdeb;
            height: 25px;
            margin-left: 2px;
           
            
            line-height: 20px;
        }

            ul#ulOPNotes li a
            {
                color: #ffffff;
                text-decoration: none;
                padding: 10px;
                vertical-align: centre;
            }

                ul.ulOPNotes li a:hover
                {
                    color: #ffffff;
                    text-decoration: none;
                    padding: 10px;
                }

        .PreOp
        {
            clear: both;
            color: #316ac5;
            font-size: 11px;
            margin-top: 10px;
        }

        #ulCurrentEncounter li
        {
        }

        #ulPreOp li
        {
            background: #fcefa1;
            line-height: 30px;
        }

        #ulPreOpFinal li
        {
            background: #FF6C6C;
            line-height: 30px;
        }

        #ulCurrentEncounter li a, #ulPreOp li a, #ulPreOpFinal li a
        {
            color: #000;
            text-decoration: none;
            padding: 10px;
        }

        #ulPreOp li, #ulPreOpFinal li
        {
            clear: left;
            float: left;
            width: 180px;
            margin: 5px;
            -moz-box-shadow-color: #000;
        }
        #ulCurrentEncounter li.selected a
        {
            color: #ffffff;
        }
        div.LGBorder
        {
            border: 1px solid #CCC;
        }
        div.LGShadow
        {
            -moz-box-shadow: 2px 2px 0px #CCC, 2px 0 #CCC;
            -webkit-box-shadow: 4px 4px 5px rgba(50, 50, 50, 0.5);
            -msie-box-shadow: 2px 2px 0px #CCC, 2px 0 #CCC;
        }
        .btnTd
        {
            text-align: center;
            width: 20%;
        }
        .custom-date-style
        {
            background-color: red !important;
        }
        .ui-datepicker select.ui-datepicker-month, .ui-datepicker select.ui-datepicker-year
        {
            color: Black;
            width: 49%;
        }
        .ui-state-highlight a, .ui-widget-content .ui-state-highlight a, .ui-widget-header .ui-state-highlight a
        {
            background: #70C4EC;
            color: #fff;
            padding: 0px;
            font-size: 11px;
            font-weight: bold;
        }
        .occupied .day-number
        {
            background: #D3471B !important;
            padding: 0px;
            font-style: normal !important;
            color: #fff;
        }
        .ui-datepicker-prev, .ui-datepicker-next
        {
            display: inline-block;
            position: absolute;
            border: 1px solid #d3d3d3;
            background-color: #e6e6e6;
            font-weight: normal;
            color: #555555;
        }
       .preOpInvestigation
         {
             width : 100%;
            }
       .Labels
         {
             width : 40%;
             margin-top : 2px;
             }
           .lc{
            float : right;
            width : 40%;
            }
        table tr td{
            padding : 2px;
            font-size : smaller;
            }
        .preOpFormLabel{
           text-align : right;
           font-weight : bold;
           
            }
        .preOpInput{
            text-align : right;
            }
        .preOpFoot{
            text-align : right;
          
            }
        .preOpFormInput{
            }
           
        #preArea{
              height : 100px
             }   
             .chosen-container-multi .chosen-choices
        {
                border: 1px solid #aaa;
                margin: 0;
                padding: 0;
                cursor: text;
                overflow: hidden;
                height: auto !important;
                height: 1%;
                width: 180px !important;
                position: relative;
                background-image: none !important;
                text-shadow: none !important;
            
        }
    </style>
<script type="text/javascript" src="../JS_FILES/JS.js"></script>
<script language="javascript" type="text/javascript">
    var ctrlValue="<% =Convert.ToString(Session("ctrlname")) %>"
    var MultipleSelect="<% =Convert.ToString(Session("multiples")) %>"   
    var UserCode="<% =Convert.ToString(Session("Usercode")) %>"
    var FacilityID = "<% =Convert.ToString(Session("FACILITYID")) %>";
    var JSPatientVisit = '<%=PatVisitId  %>';
    var arrPreOpProceduresCode = [];
    var arrPreOpProceduresDesc = [];
    var arrPreOpDiagnosisCode = [];
    var arrPreOpDiagnosisDesc = [];

    var arrFinalProceduresCode = [];
    var arrFinalProceduresDesc = [];
    var arrFinalDiagnosisCode = [];
    var arrFinalDiagnosisDesc = [];
</script>
</asp:Content>

<asp:Content ID="Content4" ContentPlaceHolderID="contentheader" runat="Server">
    <span>Operation Notes</span>
</asp:Content>

<asp:Content ID="Content3" ContentPlaceHolderID="leftcontent" runat="Server">
    <ucl:patienttree ID="patienttree" runat="server" />
</asp:Content>
