<%@ Page EnableEventValidation="false" Language="VB" AutoEventWireup="false" Inherits="EMR_ERDoctorsNotes"
    CodeFile="ERForms.aspx.vb" %>

<!DOCTYPE html>

<html xmlns="http://www.w3.org/1999/xhtml">
<head runat="server">
    <title>ER Dotors Notes</title>
    <link href="../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css" rel="stylesheet" />
    <link href="../css/EMRStyle.css" rel="stylesheet" type="text/css" />
    <link href="../css/EMRPatientRecord.css" rel="stylesheet" type="text/css" />
    <link href="../CSS/jquery.datetimepicker.css" rel="stylesheet" type="text/css" />
    <script type="text/javascript" language="javascript">

        $(document).ready(function () {

            if (SessionValue != "") {
                $('input').each(function () {
                    this.removeAttribute('style');
                });
            }
            document.getElementById('btnMedicationData').click();
            
        });

        $(document).bind('keydown', function (e) {
            if (e.altKey && e.keyCode == 83) {
                if (SessionValue != "") {
                    btnOK();
                  
                }
                else{
                    onSave();
                }
            }
        });
        function pageLoad() {

            $("#tabnav").tabs();
            $(".chosen-select").chosen({ search_contains: true });
            $(".multi-select").chosen({ search_contains: true });
            $("textarea").keyup(function () {
                $(this).css('height', 'auto');
                $(this).height(this.scrollHeight);
                // Remove this line if you want to disable user resizing
                $(this).css('resize', 'none');

            });

            $("[data-toggle='tooltip']").tooltip();

            $(".datepickerclass").datetimepicker({
                timepicker: false,
                format: 'd/m/Y',
                closeOnDateSelect: true
            });

            $('form :input').on("change", function (e) {

                document.getElementById("hdnChanged").value = "true";

            });

        }

    </script>
</head>
<body>
    <form id="form1" runat="server">
        <div id="divLoadStatus" class="divLoadStatus" style="display: none; top: 40px">
            Refreshing....
        </div>
        <asp:ScriptManager runat="server" ID="ScriptManager1">
        </asp:ScriptManager>
        <div id="divErrorMessage">
        </div>
        <div id="divMessage" class="divNormalMessage" style="display: none">
        </div>
        <input type="hidden" runat="server" id="hidOpnKey" />
        <input type="hidden" runat="server" id="hidMode" />
        <div class="TitleDisplay">
            SOAP
        </div>
        <input type="hidden" runat="server" id="hidDischargePrepared" value="N" />
        <input type="hidden" runat="server" id="hidPharmacyCode" />
          <input type ="hidden" runat="server" id="hdnChanged" />
        <div id="DivMain_container">
            <div class="contents_container" id="contents_container">

                <asp:UpdatePanel runat="server" ID="updatepanel1" UpdateMode="Conditional">
                    <ContentTemplate>
                        <div class="divSpcae">
                        </div>
                        <div class="firstdiv_outer_home">
                            <div class="divHeading_3 h3_text">
                                Complaints
                            </div>
                            <table style="width: 100%" border="0" cellspacing="2" cellpadding="2">
                                <tr>
                                    <td class="LeftHeading_2" style="width: 25%; vertical-align: top; border-top: none;">
                                        Complaints
                                    </td>
                                    <td style="width: 25%; vertical-align: top; border-top: none;">
                                        <textarea runat="server" id="txtComplaint" name="txtComplaint" class="Dictionary" rows="2" spellcheck="true" maxlength="3000" style="width: 98%">
                                        </textarea>
                                    </td>
                                    <td class="LeftHeading_2" style="width: 25%; vertical-align: top; border-top: none;">
                                        Presenting Complaints/On Examination
                                    </td>
                                    <td style="width: 25%; vertical-align: top; border-top: none;">
                                        <textarea runat="server" id="txtPresent" name="txtPresent" class="Dictionary" rows="2" spellcheck="true" maxlength="3000" style="width: 98%">
                                        </textarea>
                                    </td>
                                </tr>
                                <tr>
                                    <td class="LeftHeading_2" style="width: 25%; vertical-align: top; border-top: none;">
                                        History
                                    </td>
                                    <td style="width: 25%; vertical-align: top; border-top: none;">
                                        <textarea runat="server" id="txtHistory" name="txtHistory" class="Dictionary" rows="2" spellcheck="true" maxlength="3000" style="width: 98%">
                                    </textarea>
                                    </td>
                                </tr>
                            </table>
                        </div>
                    </ContentTemplate>
                </asp:UpdatePanel>

                <asp:UpdatePanel runat="server" ID="updatepanel2" UpdateMode="Conditional">
                    <ContentTemplate>
                        <div class="divSpcae">
                        </div>
                    </ContentTemplate>
                </asp:UpdatePanel>
                <asp:UpdatePanel runat="server" ID="updatepanel3" UpdateMode="Conditional">
                    <ContentTemplate>
                        <div class="divSpcae">
                        </div>
                        <div class="firstdiv_outer_home">
                            <div class="divHeading_3 h3_text">
                                Vitals
                            </div>
                            <table style="width: 100%" border="0" cellspacing="2" cellpadding="2">
                                <tr>
                                    <td style="width: 12%;">
                                        Allergic
                                    </td>
                                    <td class="LeftHeading_2" style="width: 5%;">
                                        <input type="checkbox" runat="server" id="chkAllergic" />
                                    </td>
                                    <td class="LeftHeading_2" style="width: 7%;">
                                        Temperature
                                    </td>
                                    <td style="width: 6%;">
                                        <input runat="server" type="text" id="txtTemperature" class="allergic" disabled="disabled"
                                            autocomplete="off" maxlength="7" name="txtTemperature"
                                            style="width: 96%" />
                                    </td>
                                    <td>
                                        <input runat="server" type="text" id="txtDocTemperature" class="allergic" disabled="disabled"
                                            autocomplete="off" maxlength="7" name="txtDocTemperature"
                                            style="width: 96%" />
                                    </td>
                                    <td class="LeftHeading_2" style="width: 5%;">
                                        RespRate
                                    </td>
                                    <td style="width: 6%;">
                                        <input runat="server" type="text" id="txtRespRate" class="allergic" disabled="disabled"
                                            autocomplete="off" maxlength="4" name="txtRespRate"
                                            style="width: 96%" onkeypress="return numOnly(event)" />
                                    </td>
                                    <td>
                                        <input runat="server" type="text" id="txtDocRespRate" class="allergic" disabled="disabled"
                                            autocomplete="off" maxlength="4" name="txtDocRespRate"
                                            style="width: 96%" onkeypress="return numOnly(event)" />
                                    </td>
                                    <td class="LeftHeading_2" style="width: 5%;">
                                        SPO2
                                    </td>
                                    <td style="width: 6%;">
                                        <input runat="server" type="text" id="txtSPO2" class="allergic" disabled="disabled"
                                            autocomplete="off" maxlength="3" name="txtSPO2"
                                            style="width: 96%" onkeypress="return numOnly(event)" />
                                    </td>
                                    <td>
                                        <input runat="server" type="text" id="txtDocSPO2" class="allergic"
                                            autocomplete="off" maxlength="3" name="txtDocSPO2"
                                            style="width: 96%" disabled="disabled" onkeypress="return numOnly(event)" />
                                    </td>
                                    <td class="LeftHeading_2" style="width: 6%;">
                                        Heart Rate
                                    </td>
                                    <td style="width: 6%;">
                                        <input runat="server" type="text" id="txtHeartRate" class="allergic"
                                            autocomplete="off" maxlength="3" name="txtHeartRate"
                                            style="width: 96%" disabled="disabled" onkeypress="return numOnly(event)" />
                                    </td>
                                    <td>
                                        <input runat="server" type="text" id="txtDocHeartRate" class="allergic"
                                            autocomplete="off" maxlength="3" name="txtDocHeartRate"
                                            style="width: 96%" disabled="disabled" onkeypress="return numOnly(event)" />
                                    </td>
                                    <td class="LeftHeading_2" style="width: 5%;">
                                        BP
                                    </td>
                                    <td style="width: 6%;">
                                        <input runat="server" type="text" id="txtBP" class="allergic"
                                            autocomplete="off" maxlength="5" name="txtBP"
                                            style="width: 96%" disabled="disabled" onkeypress="return numOnly(event)" />
                                    </td>
                                    <td>
                                        <input runat="server" type="text" id="txtDocBP" class="allergic"
                                            autocomplete="off" maxlength="5" name="txtDocBP"
                                            style="width: 96%" disabled="disabled" onkeypress="return numOnly(event)" />
                                    </td>
                                    <td class="LeftHeading_2" style="width: 5%;">
                                        GRBS
                                    </td>
                                    <td style="width: 6%;">
                                        <input runat="server" type="text" id="txtGRBS" class="allergic"
                                            autocomplete="off" maxlength="5" name="txtGRBS"
                                            style="width: 96%" disabled="disabled" onkeypress="return numOnly(event)" />
                                    </td>
                                    <td>
                                        <input runat="server" type="text" id="txtDocGRBS" class="allergic"
                                            autocomplete="off" maxlength="5" name="txtDocGRBS"
                                            style="width: 96%" disabled="disabled" onkeypress="return numOnly(event)" />
                                    </td>
                                    <td class="LeftHeading_2" style="width: 6%;">
                                        Pain Score
                                    </td>
                                    <td style="width: 6%;">
                                        <input runat="server" type="text" id="txtPainScore" class="allergic"
                                            autocomplete="off" maxlength="7" name="txtPainScore"
                                            style="width: 96%" disabled="disabled" onkeypress="return numOnly(event)" />
                                    </td>
                                    <td>
                                        <input runat="server" type="text" id="txtDocPainScore" class="allergic"
                                            autocomplete="off" maxlength="7" name="txtDocPainScore"
                                            style="width: 96%" disabled="disabled" onkeypress="return numOnly(event)" />
                                    </td>
                                    <td class="LeftHeading_2" style="width: 5%;">
                                        Weight
                                    </td>
                                    <td style="width: 6%;">
                                        <input runat="server" type="text" id="txtWeight" class="allergic"
                                            autocomplete="off" maxlength="7" name="txtWeight"
                                            style="width: 96%" disabled="disabled" onkeypress="return numOnly(event)" />
                                    </td>
                                    <td>
                                        <input runat="server" type="text" id="txtDocWeight" class="allergic"
                                            autocomplete="off" maxlength="7" name="txtDocWeight"
                                            style="width: 96%" disabled="disabled" onkeypress="return numOnly(event)" />
                                    </td>
                                </tr>
                            </table>
                        </div>
                    </ContentTemplate>
                </asp:UpdatePanel>

                <asp:UpdatePanel runat="server" ID="updatepanel4" UpdateMode="Conditional">
                    <ContentTemplate>

                        <div class="divSpcae">
                        </div>
                        <div class="firstdiv_outer_home">
                            <div class="divHeading_3 h3_text">
                                Examination
                            </div>
                            <table style="width: 100%" border="0" cellspacing="2" cellpadding="2">
                                <tr>
                                    <td class="LeftHeading_2" style="width: 25%; vertical-align: top; border-top: none;">
                                        Systemic
                                    </td>
                                    <td style="width: 25%; vertical-align: top; border-top: none;">
                                        <textarea runat="server" id="txtSystemic" name="txtSystemic" class="Dictionary" rows="2" spellcheck="true" maxlength="3000" style="width: 98%">
                                </textarea>
                                    </td>
                                    <td class="LeftHeading_2" style="width: 25%; vertical-align: top; border-top: none;">
                                        Local Examination
                                    </td>
                                    <td style="width: 25%; vertical-align: top; border-top: none;">
                                        <textarea runat="server" id="txtLocal" name="txtLocal" class="Dictionary" rows="2" spellcheck="true" maxlength="3000" style="width: 98%">
                                </textarea>
                                    </td>
                                </tr>
                            </table>
                        </div>
                    </ContentTemplate>
                </asp:UpdatePanel>

                <asp:UpdatePanel runat="server" ID="updatepanel5" UpdateMode="Conditional">
                    <ContentTemplate>

                        <div class="divSpcae">
                        </div>

                    </ContentTemplate>
                </asp:UpdatePanel>

                <asp:UpdatePanel runat="server" ID="updatepanel6" UpdateMode="Conditional">
                    <ContentTemplate>
                        <div class="divSpcae">
                        </div>
                        <div class="firstdiv_outer_home">
                            <div class="divHeading_3 h3_text">
                                Assessment / Plan
                            </div>
                            <table style="width: 100%" border="0" cellspacing="2" cellpadding="2">
                                <tr>
                                    <td class="LeftHeading_2" style="width: 25%; vertical-align: top; border-top: none;">
                                        Impression
                                    </td>
                                    <td style="width: 25%; vertical-align: top; border-top: none;">
                                        <textarea runat="server" id="txtImpression" name="txtImpression" class="Dictionary" rows="2" spellcheck="true" maxlength="3000" style="width: 98%">
                                </textarea>
                                    </td>
                                    <td class="LeftHeading_2" style="width: 25%; vertical-align: top; border-top: none;">
                                        Treatment
                                    </td>
                                    <td style="width: 25%; vertical-align: top; border-top: none;">
                                        <textarea runat="server" id="txtTreatment" name="txtTreatment" class="Dictionary" rows="2" spellcheck="true" maxlength="3000" style="width: 98%">
                                    </textarea>
                                    </td>
                                </tr>
                                <tr>
                                    <td class="LeftHeading_2" style="width: 25%; vertical-align: top; border-top: none;">
                                        Plan
                                    </td>
                                    <td style="width: 25%; vertical-align: top; border-top: none;">
                                        <textarea runat="server" id="txtPlan" name="txtPlan" class="Dictionary" rows="2" spellcheck="true" maxlength="3000" style="width: 98%">
                                </textarea>
                                    </td>
                                    <td class="LeftHeading_2" style="width: 25%; vertical-align: top; border-top: none;">
                                        Consultations
                                    </td>
                                    <td style="width: 25%; vertical-align: top; border-top: none;">
                                        <textarea runat="server" id="txtConsultations" name="txtConsultations" class="Dictionary" rows="2" spellcheck="true" maxlength="3000" style="width: 98%">
                                    </textarea>
                                    </td>
                                </tr>
                                <tr>
                                    <td class="LeftHeading_2" style="width: 25%; vertical-align: top; border-top: none;">
                                        Reason For Consultations
                                    </td>
                                    <td style="width: 25%; vertical-align: top; border-top: none;">
                                        <textarea runat="server" id="txtReason" name="txtReason" class="Dictionary" rows="2" spellcheck="true" maxlength="3000" style="width: 98%;margin-right: 1%;">
                                    </textarea>
                                    </td>
                                    <td class="LeftHeading_2" style="width: 25%; vertical-align: top; border-top: none;">
                                        Doctor Who Advised Consultation
                                    </td>
                                    <td style="width: 25%; vertical-align: top; border-top: none;">
                                        <textarea runat="server" id="txtDocConsultation" name="txtDocConsultation" class="Dictionary" rows="2" spellcheck="true" maxlength="45" style="width: 98%;margin-right: 1%;">
                                    </textarea>
                                    </td>
                                </tr>
                                <tr>
                                    <td class="LeftHeading_2" style="width: 25%; vertical-align: top; border-top: none;">
                                        Consultation Notes
                                    </td>
                                    <td style="width: 25%; vertical-align: top; border-top: none;">
                                        <textarea runat="server" id="txtConsultnNotes" name="txtConsultnNotes" class="Dictionary" rows="2" spellcheck="true" maxlength="3900" style="width: 98%;margin-right: 1%;">
                                    </textarea>
                                    </td>
                                    <td class="LeftHeading_2" style="width: 25%; vertical-align: top; border-top: none;">
                                        Progress Notes
                                    </td>
                                    <td style="width: 25%; vertical-align: top; border-top: none;">
                                        <textarea runat="server" id="txtProgressNotes" name="txtProgressNotes" class="Dictionary" rows="2" spellcheck="true" maxlength="3000" style="width: 98%">
                                    </textarea>
                                    </td>
                                </tr>
                            </table>
                        </div>
                    </ContentTemplate>
                </asp:UpdatePanel>
                <div style="float: left; width: 100%; height: 10px;">
                </div>
                <div style="float: left; width: 100%; text-align: center; color: Black; padding-bottom: 10px;">

                    <asp:Button ID="btSave" runat="server" CssClass="NewButton" Text="Save[Alt+S]"
                        Style="margin-right: 40px" />
            <input type="button" runat="server" id="btnMedicationData" value="refresh" style="display: none" />
            <input type="hidden" runat="server" id="hidERNSLno" value="" />
        </div>
    </form>
</body>
</html>
