<%@ Page Language="vb" AutoEventWireup="false" Inherits="Pharmacy_ErxLinking" CodeFile="ErxLinking.aspx.vb" EnableEventValidation="false" %>


<!DOCTYPE html>
<html xmlns="http://www.w3.org/1999/xhtml">
<head id="Head1" runat="server">
    <meta http-equiv="Content-Type" content="text/html; charset=utf-8" />
    <title></title>

    <link rel="shortcut icon" href="../Img/favicon.ico" />
    <link href="../css/FDStyle.css" rel="stylesheet" type="text/css" />
    <link href="../css/EMRStyle.css" rel="stylesheet" type="text/css" />
    <link href="../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css" rel="stylesheet" />
    <link href="../CSS/LaundryStyle.css" rel="stylesheet" type="text/css" />

 
  <script src="../jqueryui/js/Consultation.js" type="text/javascript"></script>
    
    <link href="../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css" rel="stylesheet" type="text/css" />
    <link href="../CSS/jquery-DT-pagination.css" rel="stylesheet" type="text/css" />

    <script type="text/javascript">
        var Patientsource1;
        jQuery(function ($) {
            $(document).on('keydown', searchBind1);


            function searchBind1(e) {
                if (e.keyCode === 13) {
                    if (this.id == "txterxrefno") {
                        //$('#txtmemid').focus();
                        $('#<%=searchBtn.ClientID%>').trigger("click");
                        $('#<%=searchBtn.ClientID%>').focus();
                    }
                    else if (this.id == "txtmemid") {
                        //$('#txtPatientName').focus();
                        $('#<%=searchBtn.ClientID%>').trigger("click");
                        $('#<%=searchBtn.ClientID%>').focus();
                    }
                    else if (this.id == "txtPatientName") {
                        //$('#txtPatientNo').focus();
                        $('#<%=searchBtn.ClientID%>').trigger("click");
                        $('#<%=searchBtn.ClientID%>').focus();
                    }
                    else if (this.id == "txtPatientNo") {
                        //$('#cmbStatus').focus();
                        $('#<%=searchBtn.ClientID%>').trigger("click");
                        $('#<%=searchBtn.ClientID%>').focus();
                    }
                    else if (this.id == "cmbStatus") {
                        //$('#cmbInsurance').focus();
                        $('#<%=searchBtn.ClientID%>').trigger("click");
                        $('#<%=searchBtn.ClientID%>').focus();
                    }
                    else if (this.id == "cmbInsurance") {
                        //$('#txtFromDate').focus();
                        $('#<%=searchBtn.ClientID%>').trigger("click");
                        $('#<%=searchBtn.ClientID%>').focus();
                    }


                    else if (this.id == "text4") {
                        $('#btnsearch').focus();
                    }
                    else if (this.id == "searchBtn") {
                        $('#txtclear').trigger('click');

                    }

                    else if (this.id == "txtclear") {
                        $('#txtclear').trigger('click');
                    }
                }
            }
        })
    </script>

    <script type="text/javascript">
        $(document).on("click", '[id$="<%=asppagebtn.ClientID%>"]', function () {

            $('.pagebreak').prev().remove();
            $(this).parent().removeClass('pagebreak');

            $('.pagebreak').remove();
            $("table tr#PagingRow").parent().parent().parent().parent().parent().parent().parent().parent().find('table:eq(-1)').after('<div class="pagebreak"></div>');

        });
    </script>

    <%-- function for erx linking--%>

    <script type="text/javascript">
        $('body').on('change', '[id*=gdsearch] [id*=chkSelectAll]', function () {

            if (this.checked) {

                $("#ctl00_ContentPlaceHolder1_gdsearch input[type=checkbox]").each(function () {
                    if ($(this).is(':disabled')) {
                    }
                    else {
                        this.checked = true;
                    }
                });
            } else {
                $("#ctl00_ContentPlaceHolder1_gdsearch input[type=checkbox]").each(function () {
                    this.checked = false;
                });
            }
        });
        $('body').on('change', '[id*=gdsearch] [id*=ChkSlect]', function () {
            var row = $(this).closest('tr'),
                value = (this.checked === true),
                chks = $('table > tbody > tr > td ~ input[type="checkbox"]', $(this).parents('table'));
            chks.each(function () {
                var ischecked = $(this).find('td:nth-child(11) span').html();


                if (ischecked == "Male") {
                    this.checked = true;


                }

                else {
                    this.checked = value;
                }
            });
        }); 
        $('body').on('change', '[id*=gd] [id*=chkSelectAll]', function () {

            if (this.checked) {

                $("#ctl00_ContentPlaceHolder1_gd input[type=checkbox]").each(function () {
                    if ($(this).is(':disabled')) {
                    }
                    else {
                        this.checked = true;
                    }
                });
            } else {
                $("#ctl00_ContentPlaceHolder1_gd input[type=checkbox]").each(function () {
                    this.checked = false;
                });
            }
        });
    </script>

    <script type="text/javascript">
        $('body').on('click', '[id*=SendPArequestbtn]', '', function () {

            
            $("#ctl00_ContentPlaceHolder1_gddiag tr").each(function () {

                $(this).find('td:nth-child(3)').each(function () {

                    $(this).find("input[type$='text']").each(function () {
                        if ($(this).val() == "") {
                            $(this).addClass("inputerror");
                            $(this).addClass('hasTooltip');
                            document.getElementById("<%=C1.ClientID%>").innerText = "<i class='fa fa-asterisk '></i>&nbsp;&nbsp;Pls give Remarks for PA Req Diag";

                            $(".hasTooltip").hover(function (e) {

                                $(this).removeClass('hasTooltip');
                                $(this).addClass('hasTooltipfocus');
                                var url = $(this).find('rel');

                                $('#popover-category-html').popover({

                                    html: true,

                                    trigger: 'manual',
                                    placement: 'top',

                                });
                                $('#popover-category-html').popover('show');
                                $(".popover-title").css("background", "red");


                            },
                                function (e) {
                                    $('#popover-category-html').popover('destroy');
                                    $(this).removeClass('hasTooltipfocus');
                                    $(this).addClass('hasTooltip');

                                });
                            Countererror = 1;


                            document.getElementById("<%=C1.ClientID%>").style.backgroundColor = "Red";

                            if (document.getElementById("<%=C1.ClientID%>").style.backgroundColor == "Red") {

                                document.getElementById("<%=C1.ClientID%>").style.color = "White";

                            }

                            document.getElementById("box-side").style.display = 'visible';

                            $('#MessageCard').show();

                            return false;

                        }
                    });
                });
            });

            $("#ctl00_ContentPlaceHolder1_gditems tr").each(function () {

                $(this).find('td:nth-child(9)').each(function () {
                    $(this).find("input[type$='text']").each(function () {
                        if ($(this).val() == "") {
                            $(this).addClass("inputerror");
                            $(this).addClass('hasTooltip');
                            document.getElementById("<%=C1.ClientID%>").innerText = "<i class='fa fa-asterisk '></i>&nbsp;&nbsp;Pls give Remarks for PA Req Item";

                            $(".hasTooltip").hover(function (e) {

                                $(this).removeClass('hasTooltip');
                                $(this).addClass('hasTooltipfocus');
                                var url = $(this).find('rel');

                                $('#popover-category-html').popover({

                                    html: true,

                                    trigger: 'manual',
                                    placement: 'top',

                                });
                                $('#popover-category-html').popover('show');
                                $(".popover-title").css("background", "red");


                            },
                                function (e) {
                                    $('#popover-category-html').popover('destroy');
                                    $(this).removeClass('hasTooltipfocus');
                                    $(this).addClass('hasTooltip');

                                });
                            Countererror = 1;


                            document.getElementById("<%=C1.ClientID%>").style.backgroundColor = "Red";

                            if (document.getElementById("<%=C1.ClientID%>").style.backgroundColor == "Red") {

                                document.getElementById("<%=C1.ClientID%>").style.color = "White";

                            }

                            document.getElementById("box-side").style.display = 'visible';

                            $('#MessageCard').show();

                            return false;

                        }
                    });
                });
            });

            var remarks = ''


            $('#myModalCancelEligibility').modal('show');
            $("#ctl00_ContentPlaceHolder1_btnErxCancel").focus();

            $('#' + '<%=ddlpacancelreason.ClientID%>').parents("[id$=divpacancelreason]").addClass("inputerror");
            $('#' + '<%=ddlpacancelreason.ClientID%>').parents("[id$=divpacancelreason]").addClass('hasTooltip');

            $(".hasTooltip").hover(function (e) {
                $('#popover-category-divpacancelreason').removeClass('hasTooltip');
                $('#popover-category-divpacancelreason').addClass('hasTooltip hasTooltipfocus');

                $('#popover-category-divpacancelreason').popover({
                    html: true,
                    trigger: 'manual',
                    placement: 'right'
                });
                $('#popover-category-divpacancelreason').popover('show');
            },
            function (e) {
                $('#popover-category-divpacancelreason').popover('destroy');
                $('#popover-category-divpacancelreason').removeClass('hasTooltipfocus');
                $('#popover-category-divpacancelreason').addClass('hasTooltip');

            });

            $('#ctl00_ContentPlaceHolder1_btnErxCancel').click(function () {
                if ($('#' + '<%=ddlpacancelreason.ClientID%>').val() == "Select") {
                    $('#ctl00_ContentPlaceHolder1_lblMsg4')[0].innerText = "Please Select the Reason"
                    $("#ctl00_ContentPlaceHolder1_lblMsg4").fadeIn().delay(4000).fadeOut();

                    return false;

                }
                else {
                    return true;
                }
            });

            $('#' + '<%=txtnotes.ClientID%>').parents("[id$=DVnotes]").addClass("inputerror");
            $('#' + '<%=txtnotes.ClientID%>').parents("[id$=DVnotes]").addClass('hasTooltip');

            $(".hasTooltip").hover(function (e) {
                $('#popover-category-notes').removeClass('hasTooltip');
                $('#popover-category-notes').addClass('hasTooltip hasTooltipfocus');

                $('#popover-category-notes').popover({
                    html: true,
                    trigger: 'manual',
                    placement: 'right'
                });
                $('#popover-category-notes').popover('show');
            },
    function (e) {
        $('#popover-category-notes').popover('destroy');
        $('#popover-category-notes').removeClass('hasTooltipfocus');
        $('#popover-category-notes').addClass('hasTooltip');

    });

            $('#ctl00_ContentPlaceHolder1_btnPANext').click(function () {
                var getremarks = $('#<%=txtnotes.ClientID%>').val();
                if (getremarks == "") {
                    $('#ctl00_ContentPlaceHolder1_lblMsg5')[0].innerText = "Please Type The Remarks"
                    $("#ctl00_ContentPlaceHolder1_lblMsg5").fadeIn().delay(4000).fadeOut();
                    $('#myModalNew').modal('show');
                    return false;
                }
                else {
                    return true;
                }
            });

            var GridRows = document.getElementById('<%=gdsearch.ClientID%>').getElementsByTagName("tr").length;

            if (GridRows >= 20) {

                $("[id$=grddatehead]")[0].innerText = "Bill Date";

            }
        });
        function getCheckedRows() {
            $("#MessageCardSave").hide();
            $("#MessageCardUpdate").hide();
            $("#MessageCardMedicName").hide();
            $("#MessageCardSelectItem").hide();
            $("#MessageCardQuantity").hide();
            $("#MessageCardERX").hide();
            $("#MessageCardazerx").hide();
            $("#MessageCardThresold").hide();
            $('body').on('change', '[id*=gdsearch] [id*=chkSelectAll]', function () {

                if (this.checked) {

                    $("#ctl00_ContentPlaceHolder1_gdsearch input[type=checkbox]").each(function () {
                        if ($(this).is(':disabled')) {
                        }
                        else {
                            this.checked = true;
                        }
                    });
                } else {
                    $("#ctl00_ContentPlaceHolder1_gdsearch input[type=checkbox]").each(function () {
                        this.checked = false;
                    });
                }
            });

            $("#<%=chkSelectAll.ClientID%>").on("click", function () {
                $("input[id*=chkSelectItem]").prop("checked", $("#<%=chkSelectAll.ClientID%>").is(":checked"));
            });
            var stritmname = new Array();
            var stritmsearch = new Array();

            var strarr = new Array();
            var avgcostarr = new Array();
            var totalavgcost = new Array();
            var insurancearr = new Array();
            var cashsarr = new Array();
            var creditsarr = new Array();
            var imageSrc2 = $('img#editManual').attr('src');
            var insurancearrcredit = new Array();
            var cashsarrcredit = new Array();
            var creditsarrcredit = new Array();
            var counter = 0;
            var arr = new Array();
            var arr11 = new Array();
            var creditraterec = new Array();


            $('#' + '<%=gdsearch.ClientID%>').find("input[id$='chkSelectItem']").each(function (index, e) {
                if ($(this).is(":checked")) {
                    var str = $('#' + '<%=gdsearch.ClientID%>').find("td:eq(0)", $(this).closest("tr")).text();
                    var strrsl = $('#' + '<%=gdsearch.ClientID%>').find("td:eq(3)", $(this).closest("tr")).text();
                    if (str != "") {
                        arr.push(str);
                        arr11.push(strrsl);

                    }
                }
            });
            if (arr.length == 0) {
                alert("Please Select Items to Download ERX");
                return false;
            }
            else {
                $('[id*=aspdownloadERXBtn]').click();
                $("#hidrefno").val(arr);
                $("#hiderxupid").val(arr11);
            }

            return false;

        }


        Number.prototype.noExponents = function () {
            var data = String(this).split(/[eE]/);
            if (data.length == 1) return data[0];

            var z = '', sign = this < 0 ? '-' : '',
                str = data[0].replace('.', ''),
                mag = Number(data[1]) + 1;

            if (mag < 0) {
                z = sign + '0.';
                while (mag++) z += '0';
                return z + str.replace(/^\-/, '');
            }
            mag -= str.length;
            while (mag--) z += '0';
            return str + z;
        }

        var arr1 = new Array();
        var uniqueArray = new Array();

        function RemoveArrayIndex(val) {
            var index = $.inArray(val, arr);
            if (index != -1) {
                uniqueArray.splice(index, 1);

            }
        }

        function UniqueArray(val) {
            var i;
            for (i = 0; i < arr.length; i++) {
                if (arr[i] == val)
                    return false;
            }
            arr.push(val);

        }

    </script>

    <script type="text/javascript">
            $('#cmbStatus').on('change', function () {
                if ($(this).val() == "Download eRx") {
                    $('#<%=aspdownloadERXBtn.ClientID%>').trigger("click");
                }
                else if ($(this).val() == "Send P.A. Req.") {
                    $('#<%=aspsendPABtn.ClientID%>').trigger("click");
                }
                else if ($(this).val() == "Update Dispense") {
                    $('#<%=aspupadetDispnBtn.ClientID%>').trigger("click");
                }
                else if ($(this).val() == "Waiting for Auth") {
                    $('#<%=aspWaitngForAuthBtn.ClientID%>').trigger("click");
                }
            });

            $('body').on('click', '#<%=btnERXCancelDispense.ClientID%>', function (event) {
                $('#<%=aspremoveBtn.ClientID%>').trigger("click");
                event.preventDefault();
            });
            $('body').on('click', '[id*=CancelDispensebtn]', '', function () {
                $('#txtErxRefNoCancel').val('');
                $('#<%=btbindgrid.ClientID%>').trigger('click');


            $('#myModalErxcancel1').modal('show');

            $('#<%=ddl_Insurance.ClientID%>').parents("[id$=dv_erxInscancel]").addClass("inputerror");
            $('#<%=ddl_Insurance.ClientID%>').parents("[id$=dv_erxInscancel]").addClass('hasTooltip');

            $(".hasTooltip").hover(function (e) {

                $(this).removeClass('hasTooltip');
                $(this).addClass('hasTooltipfocus');
                var url = $(this).find('rel');

                $('#popover-category-html').popover({

                    html: true,

                    trigger: 'manual',
                    placement: 'top',

                });
                $('#popover-category-html').popover('show');
                $(".popover-title").css("background", "red");


            },
            function (e) {
                $('#popover-category-html').popover('destroy');
                $(this).removeClass('hasTooltipfocus');
                $(this).addClass('hasTooltip');

            });

            $('#<%=BtnOk4.ClientID%>').click(function () {

                var deletelistdata = new Array();
                var combypid = new Array();
                var combypidrow = new Array();

                var chknonerx = "";
                $('#<%=Gdbill.ClientID%>').find("input[id$='chkbill']").each(function (index, e) {
                    if ($(this).is(":checked")) {
                        deletelistdata.push($('#<%=Gdbill.ClientID%>').find("td:eq(1)", $(this).closest("tr")).html());
                    }
                });

                        var HoCode = '<%=Session("HoCode")%>';
                        var OuCode = '<%=Session("PHCode")%>';

                $.ajax({
                    type: "POST",
                    async: false,
                    url: "ErxLinking.aspx/CancelErxBilling",
                    contentType: "application/json; charset=utf-8",
                    dataType: "json",
                    data: JSON.stringify({ deletelistdata: deletelistdata, HoCode: HoCode, OuCode: OuCode, rsnid: "", remarks: "" }),
                    success: function (result) {
                        if (result.d.length > 0) {
                            $('#<%=lblMsg5.ClientID%>')[0].innerText = result.d;
                        }
                        else {
                            $('#<%=lblMsg5.ClientID%>')[0].innerText = "Error in Delete Pres Status";
                        }
                        $("#<%=lblMsg5.ClientID%>").fadeIn().delay(3000).fadeOut();
                    },
                    error: function (result) {
                        alert("Error");
                    }
                });

                $('#<%=gdsearch.ClientID%>').find("input[id$='chkSelectItem']").each(function (index, e) {
                    if ($(this).is(":checked")) {
                        combypidrow.push($(this).closest("tr"));
                    }
                });

                for (var j = 0; j < combypidrow.length; j++) {
                    $('#<%=gdsearch.ClientID%>').find("td:eq(9)", combypidrow[j]).find('input[id$="txtchkReasonERXHdr"]').val("");
                    $('#<%=gdsearch.ClientID%>').find("td:eq(10)", combypidrow[j]).find('input[id$="chkbillgdsearch"]').prop("disabled", true);
                }


                for (var j = 0; j < combypidrow.length; j++) {
                    $('#<%=gdsearch.ClientID%>').find("td:eq(11)", combypidrow[j]).find('p[id$="txtresultHdr1"]').html("");

                }

                for (var j = 0; j < combypidrow.length; j++) {
                    for (var i = 0; i < deletelistdata.length; i++) {
                        if ($('#ctl00_ContentPlaceHolder1_gdsearch').find("td:eq(4)", combypidrow[j]).html() == deletelistdata[i]) {
                            $('#ctl00_ContentPlaceHolder1_gdsearch').find("td:eq(8)", combypidrow[j]).find("input[type$=text]").val('');
                            $('#ctl00_ContentPlaceHolder1_gdsearch').find("td:eq(11)", combypidrow[j]).find("p[type$=text]").text('');


                            $('#ctl00_ContentPlaceHolder1_gdsearch').find("td:eq(10)", combypidrow[j]).find("input[type$=checkbox]").prop("checked", false);
                        }
                    }
                    for (var m = 0; m < combypidrow.length; m++) {
                        if (($('#ctl00_ContentPlaceHolder1_gdsearch').find("td:eq(4)", combypidrow[j]).html() == $('#ctl00_ContentPlaceHolder1_gdsearch').find("td:eq(4)", combypidrow[m]).html()) && $('#ctl00_ContentPlaceHolder1_gdsearch').find("td:eq(9)", combypidrow[j]).find("select[id$=ddlerxstatus]").val() != "Up for Disp") {
                            $('#ctl00_ContentPlaceHolder1_gdsearch').find("td:eq(10)", combypidrow[m]).find("input[type$=checkbox]").prop("disabled", true);
                        }
                    }
                }
                $('#myModalErxcancel1').modal("hide");

            });

            return false;


        });
    </script>

    <script type="text/javascript">

        function getCheckedRowsupdate() {
            $("#MessageCardSave").hide();
            $("#MessageCardUpdate").hide();
            $("#MessageCardMedicName").hide();
            $("#MessageCardSelectItem").hide();
            $("#MessageCardQuantity").hide();
            $("#MessageCardERX").hide();
            $("#MessageCardazerx").hide();
            $("#MessageCardThresold").hide();
            $("#<%=chkSelectAll.ClientID%>").on("click", function () {
                $("input[id*=chkSelectItem]").prop("checked", $("#<%=chkSelectAll.ClientID%>").is(":checked"));
            });
            var stritmname = new Array();
            var stritmsearch = new Array();

            var strarr = new Array();
            var avgcostarr = new Array();
            var totalavgcost = new Array();
            var insurancearr = new Array();
            var cashsarr = new Array();
            var creditsarr = new Array();
            var imageSrc2 = $('img#editManual').attr('src');
            var insurancearrcredit = new Array();
            var cashsarrcredit = new Array();
            var creditsarrcredit = new Array();
            var counter = 0;
            var arr = new Array();


            $('#' + '<%=gdsearch.ClientID%>').find("input[id$='chkSelectItem']").each(function (index, e) {
                if ($(this).is(":checked")) {
                    var str = $('#' + '<%=gdsearch.ClientID%>').find("td:eq(4)", $(this).closest("tr")).text();
                    if (str != "") {
                        arr.push(str);
                    }
                }
            });
            if (arr.length == 0) {
                alert("Please Select Items to Update Dispense");
                return false;
            }

            $('[id*=aspupadetDispnBtn]').click();
            return false;

        }

    </script>

    <script type="text/javascript">

        function getCheckedRowsWaitngForAuth() {
            $("#MessageCardSave").hide();
            $("#MessageCardUpdate").hide();
            $("#MessageCardMedicName").hide();
            $("#MessageCardSelectItem").hide();
            $("#MessageCardQuantity").hide();
            $("#MessageCardERX").hide();
            $("#MessageCardazerx").hide();
            $("#MessageCardThresold").hide();
            $('body').on('change', '[id*=gdsearch] [id*=chkSelectAll]', function () {

                if (this.checked) {

                    $("#ctl00_ContentPlaceHolder1_gdsearch input[type=checkbox]").each(function () {
                        if ($(this).is(':disabled')) {
                        }
                        else {
                            this.checked = true;
                        }
                    });
                } else {
                    $("#ctl00_ContentPlaceHolder1_gdsearch input[type=checkbox]").each(function () {
                        this.checked = false;
                    });
                }
            });


            $("#<%=chkSelectAll.ClientID%>").on("click", function () {
                $("input[id*=chkSelectItem]").prop("checked", $("#<%=chkSelectAll.ClientID%>").is(":checked"));
            });
            var stritmname = new Array();
            var stritmsearch = new Array();

            var strarr = new Array();
            var avgcostarr = new Array();
            var totalavgcost = new Array();
            var insurancearr = new Array();
            var cashsarr = new Array();
            var creditsarr = new Array();
            var imageSrc2 = $('img#editManual').attr('src');
            var insurancearrcredit = new Array();
            var cashsarrcredit = new Array();
            var creditsarrcredit = new Array();
            var counter = 0;
            var arr = new Array();

            $('#' + '<%=gdsearch.ClientID%>').find("input[id$='chkSelectItem']").each(function (index, e) {
                if ($(this).is(":checked")) {
                    var str = $('#' + '<%=gdsearch.ClientID%>').find("td:eq(4)", $(this).closest("tr")).text();
                    if (str != "") {
                        arr.push(str);
                    }
                }
            });

            if (arr.length == 0) {
                alert("Please Select Items for Waiting for Auth");
                return false;
            }

            $('[id*=aspWaitngForAuthBtn]').click();

            return false;

        }

    </script>


    <script type="text/javascript">
        $('body').on('click', '[id*=aspremoveBtn1]', '', function () {


            var deletelistrowsno = new Array();
            var deletelistdataerx = new Array();

            var deletelistdata = new Array();
            var deletelistdata1 = new Array();
            var deletelistdatainsdata = new Array();
            var deletelistdatainsuranceid = new Array();
            var deletelistdatainsuranceid1 = new Array();
            var deletelistdatahdrerxrefno = new Array();
            var deletelistdatahdrerxrefno1 = new Array();
            var Auth = "";
            var AuthNo = "";
            var Actiondate = "";
            var ErxRefNo = "";
            var Remarks = "";
            var counterror = 0;
            var counterror1 = 0;
            var counterror2 = 0;

            var insname = $('#<%=ddlremoveins.ClientID%>').val();
            var auth = $('#<%=txtremoveAuth.ClientID%>').val();
            var authno = $('#<%=txtremoveAuthNo.ClientID%>').val();
            var Actiondate = $('#<%=txtremoveActionDate.ClientID%>').val();
            var Remarks = $('#<%=txtremoveRemarks.ClientID%>').val();
            var ErxRefNo = $('#<%=txtremoveErxrefNo.ClientID%>').val();

            if (insname == "0") {
                $('#<%=lblremoveerxrefNo3.ClientID%>')[0].innerText = "Please Enter Insurance Name";
                $("#<%=lblremoveerxrefNo3.ClientID%>").fadeIn().delay(3000).fadeOut();

                return false;
            }
            if (auth == "") {
                $('#<%=lblremoveAuth.ClientID%>')[0].innerText = "Please Enter Valid Auth";
                $("#<%=lblremoveAuth.ClientID%>").fadeIn().delay(3000).fadeOut();
                $('#<%=txtremoveAuth.ClientID%>').focus();
                return false;
            }
            if (authno == "") {
                $('#<%=lblremoveAuthNo.ClientID%>')[0].innerText = "Please Enter Auth No / PA No";
                $("#<%=lblremoveAuthNo.ClientID%>").fadeIn().delay(3000).fadeOut();
                $('#<%=txtremoveAuthNo.ClientID%>').focus();
                return false;
            }


            $('#myModalAuth').modal('hide');
            $('#<%=btnremoveno.ClientID%>').click();
            
           
                        $(document).find("#<%=txtremoveErxrefNo.ClientID%>").val("");
                        $(document).find("#<%=txtremoveAuthNo.ClientID%>").val("");
                        $(document).find("#<%=txtremoveRemarks.ClientID%>").val("");
                        $(document).find("#<%=txtremoveAuth.ClientID%>").val("");
                        $(document).find("#<%=ddlremoveins.ClientID%>").prop('selectedIndex', 0)

        });
    </script>

    <script type="text/javascript">
        $('body').on('click', '[id*=aspremoveBtn]', '', function () {


            var deletelistrowsno = new Array();
            var deletelistdataerx = new Array();

            var deletelistdata = new Array();
            var deletelistdata1 = new Array();
            var deletelistdatainsdata = new Array();
            var deletelistdatainsuranceid = new Array();
            var deletelistdatainsuranceid1 = new Array();
            var deletelistdatahdrerxrefno = new Array();
            var deletelistdatahdrerxrefno1 = new Array();


            var Auth = "";
            var AuthNo = "";
            var Actiondate = "";
            var ErxRefNo = "";
            var Remarks = "";
            var counterror = 0;
            var counterror1 = 0;
            var counterror2 = 0;


            $('#<%=gdsearch.ClientID%>').find("input[id$='chkSelectItem']").each(function (index, e) {
                if ($(this).is(":checked")) {
                    deletelistdata.push($('#<%=gdsearch.ClientID%>').find("td:eq(13) input[$=txtchkReasonERXHdr]", $(this).closest("tr")).val());
                    deletelistdatainsuranceid.push($('#<%=gdsearch.ClientID%>').find("td:eq(13) input[$=txtchkInsuranceNameHdr]", $(this).closest("tr")).val());
                    deletelistdatahdrerxrefno.push($('#<%=gdsearch.ClientID%>').find("font:eq(6) b", $(this).closest("tr")).html());

                }
            });

            deletelistdata1 = eliminateDuplicates(deletelistdata);
            deletelistdatainsuranceid1 = eliminateDuplicates(deletelistdatainsuranceid);
            deletelistdatahdrerxrefno1 = eliminateDuplicates(deletelistdatahdrerxrefno);

            if (deletelistdata.length < 1) {
                counterror++;
            }
            else {
                if (deletelistdata1.length > 1) {
                    counterror1++;
                }

                for (var i = 0; i < deletelistdata.length; i++) {
                    if (deletelistdata[i] != "") {
                        counterror++;
                    }
                    else {
                        counterror--;
                    }
                }
            }

            if (deletelistdatainsuranceid.length < 1) {
                counterror++;
            }
            else {
                if (deletelistdatainsuranceid1.length > 1) {
                    counterror1++;
                }

                for (var i = 0; i < deletelistdatainsuranceid.length; i++) {
                    if (deletelistdatainsuranceid[i] != "") {
                        counterror++;
                    }
                    else {
                        counterror--;
                    }
                }
            }

            if (deletelistdatahdrerxrefno.length < 1) {

            }

            if (counterror > 0) {
                $('#hidrdrodetag').val("removeerx")
                $('#myModalconfirmation').modal("show");
                $(document).find("#btnremoveno").val("1");
               
                

                $('#<%=btnremoveauthno.ClientID%>').click(function () {
                    UnCheckwithoutvalidation();
                    var interval = setInterval(function () {

                        if ($("#<%=chkSelectAll.clientID%>").is(":checked") == true) {
                            $("#<%=chkSelectAll.clientID%>").prop('checked', false);

                        }

                        $('#myModalconfirmation').modal("hide");

                        $(document).find("#<%=btnremoveno.ClientID%>").click();
                        clearInterval(interval);
                      $(document).find("#<%=hidrdrodetag.ClientID%>").val("");

                    }, 1500);

                });
                return false; // for not calling the PageMethod 
            }


            else if (((counterror < 1)) && ((counterror1 > 0))) {
                $('#<%=lblremoveerxrefNo3.ClientID%>')[0].innerText = "No Insurance and Reason Selected & Erx Refno Grouping Issue";
                $("#<%=lblremoveerxrefNo3.ClientID%>").fadeIn().delay(3000).fadeOut();
                return false;

            }

            else if (((counterror < 1)) && ((counterror1 < 1))) {
                $('#<%=lblremoveerxrefNo3.ClientID%>')[0].innerText = "Please Select Removed Reason Code and Insurance ID";
                $("#<%=lblremoveerxrefNo3.ClientID%>").fadeIn().delay(3000).fadeOut();
                return false;

            }

            if (deletelistdatahdrerxrefno1.length > 1) {

                alert("Please select the only one Erx Ref No");

            }
            if (deletelistdata1.length > 1) {
                $('#<%=lblremoveerxrefNo3.ClientID%>')[0].innerText = "Please select the only one reason and one insurance";
                $("#<%=lblremoveerxrefNo3.ClientID%>").fadeIn().delay(3000).fadeOut();
                return false;
            }
            if (deletelistdatainsuranceid1.length > 1) {
                $('#<%=lblremoveerxrefNo3.ClientID%>')[0].innerText = "Please select the only one reason and one insurance";
                $("#<%=lblremoveerxrefNo3.ClientID%>").fadeIn().delay(3000).fadeOut();
                return false;
            }
                     
        });
        function UnCheckwithoutvalidation() {
            if ($('#<%=chkSelectAll.ClientID%>').is(":checked")) {

                $('#<%=chkSelectAll.ClientID%>').trigger('click');
            }

        }
        function eliminateDuplicates(arr) {
            var i,
                len = arr.length,
                out = [],
                obj = {};

            for (i = 0; i < len; i++) {
                obj[arr[i]] = 0;
            }
            for (i in obj) {
                out.push(i);
            }
            return out;
        }


    </script>

    <script type="text/javascript">

        var HoCode = '<%=Session("HoCode")%>';
        var OuCode = '<%=Session("PHCode")%>';


        function getCheckedRowsDownloadforCancelRx() {

            $('#myModalErxcancel').modal("hide");
            var deletelistrowsno = new Array();
            var deletelistdataerx = new Array();

            var deletelistdata = new Array();
            var deletelistdata1 = new Array();
            var deletelistdatainsdata = new Array();
            var deletelistdatainsuranceid = new Array();
            var deletelistdatainsuranceid1 = new Array();
            var deletelistdatahdrerxrefno = new Array();
            var deletelistdatahdrerxrefno1 = new Array();
            var Auth = "";
            var AuthNo = "";
            var Actiondate = "";
            var ErxRefNo = "";
            var Remarks = "";
            var counterror = 0;
            var counterror1 = 0;
            var counterror2 = 0;
            $('#<%=ddl_Insurance.ClientID%>').parents("[id$=dv_erxInscancel]").addClass("inputerror");
            $('#<%=ddl_Insurance.ClientID%>').parents("[id$=dv_erxInscancel]").addClass('hasTooltip');

            $(".hasTooltip").hover(function (e) {
                $('#popover-category-dv_erxInscancel').removeClass('hasTooltip');
                $('#popover-category-dv_erxInscancel').addClass('hasTooltip hasTooltipfocus');

                $('#popover-category-dv_erxInscancel').popover({
                    html: true,
                    trigger: 'manual',
                    placement: 'right'
                });
                $('#popover-category-dv_erxInscancel').popover('show');
            },
            function (e) {
                $('#popover-category-dv_erxInscancel').popover('destroy');
                $('#popover-category-dv_erxInscancel').removeClass('hasTooltipfocus');
                $('#popover-category-dv_erxInscancel').addClass('hasTooltip');

            });

            var ddlerxcancelins = $("#ctl00_ContentPlaceHolder1_ddl_Insurance option:selected").text();
            var ddlerxcancelinsval = $('#<%=ddl_Insurance.ClientID%>').val();
            var reason = $('#<%=ddlErxcancelReason.ClientID%>').val();
            var reasontext = $("#ctl00_ContentPlaceHolder1_ddlErxcancelReason option:selected").text();
            var row = ddlerxcancelins + "~" + ddlerxcancelinsval + "~" + reason + "~" + reasontext;
            if (ddlerxcancelinsval == "0") {
                return false;
            }


            $('#<%=gdsearch.ClientID%>').find("input[id$='chkSelectItem']").each(function (index, e) {
                if ($(this).is(":checked")) {
                    deletelistdata.push($('#<%=gdsearch.ClientID%>').find("td:eq(13) input[$=txtchkReasonERXHdr]", $(this).closest("tr")).val());
                    deletelistdatainsuranceid.push($('#<%=gdsearch.ClientID%>').find("td:eq(13) input[$=txtchkInsuranceNameHdr]", $(this).closest("tr")).val());
                    deletelistdatahdrerxrefno.push($('#<%=gdsearch.ClientID%>').find("font:eq(6) b", $(this).closest("tr")).html());

                }
            });

            deletelistdata1 = eliminateDuplicates(deletelistdata);
            deletelistdatainsuranceid1 = eliminateDuplicates(deletelistdatainsuranceid);
            deletelistdatahdrerxrefno1 = eliminateDuplicates(deletelistdatahdrerxrefno);

            if (deletelistdata.length < 1) {
                counterror++;
            }
            else {


                for (var i = 0; i < deletelistdata.length; i++) {
                    if (deletelistdata[i] != "") {
                        counterror++;
                    }
                    else {
                        counterror--;
                    }
                }
            }

            if (deletelistdatainsuranceid.length < 1) {
                counterror++;
            }
            else {
                for (var i = 0; i < deletelistdatainsuranceid.length; i++) {
                    if ($(document).find("#ctl00_ContentPlaceHolder1_ddl_Insurance").val() != " ") {
                        counterror++;
                    }
                    else {
                        counterror--;
                    }
                }

            }

                 
            if ((deletelistdata1.length < 1)) {
                alert("Please Select Reason");
                return false;
            }
            else if ((deletelistdata1.length > 1)) {
                alert("Please select only one Reason");
                return false;
            }
            else if ((deletelistdatainsuranceid1.length < 1)) {
                alert("Please Select F/T INS Name");
                return false;
            }
            else if ((deletelistdatainsuranceid1.length > 1)) {
                alert("Please select only one F/T INS Name");
                return false;
            }




            var ErxRefNo = $('#<%=txtErxRefNoCancel.ClientID%>').val();
            $.ajax({
                url: "ErxLinking.aspx/checkbillexistscancel",
                data: JSON.stringify({ HoCode: HoCode, OuCode: OuCode, deletelistdata: deletelistdata, deletelistdatainsuranceid: deletelistdatainsuranceid, row: row, erxrefno: ErxRefNo }),
                dataType: "json",
                type: "post",
                contentType: "application/json; charset=utf-8",
                success: function (data) {
                    var values = data.d;

                    var mystr = data.d;
                    if (mystr.trim() != "1") {

                        return false;
                    }
                    else {
                        getCheckedRowsDownloadforCancelRx1();
                    }
                },
                failure: function (data) { }

            });

        }


        function getCheckedRowsDownloadforCancelRx1() {


            $('#<%=Gdbill.ClientID%>').find("input[id$='chkbill']").each(function (index, e) {
                if ($(this).is(":checked")) {

                }
                else {
                    $(this).closest("tr").style.display = 'none';
                }
            });


            var deletelistdata = new Array();
            var combypid = new Array();
            var combypidrow = new Array();
            $('#<%=gdsearch.ClientID%>').find("input[id$='chkSelectItem']").each(function (index, e) {
                if ($(this).is(":checked")) {
                    deletelistdata.push($('#<%=gdsearch.ClientID%>').find("td:eq(9)", $(this).closest("tr")).find("input[id$=txtchkReasonERXHdr]").val());
                    combypid.push($('#<%=gdsearch.ClientID%>').find("td:eq(4)", $(this).closest("tr")).html());
                    combypidrow.push($(this).closest("tr"));
                }
            });


            for (var j = 0; j < combypidrow.length; j++) {
                $('#<%=gdsearch.ClientID%>').find("td:eq(12)", combypidrow[j]).find('input[id$="chkbillgdsearch"]').prop("disabled", true);
            }


            var strvoidpresstatus;
            var strrsn = $('#' + '<%=ddlErxcancelReason.ClientID%>').val();
            var txtremarks = $('#' + '<%=txtErxCanccelRemarks.ClientID%>').val();
            var remarks = $('#' + '<%=txtErxCanccelRemarks.ClientID%>').val();

            if (deletelistdata.length > 0) {
                for (var j = 0; j < combypidrow.length; j++) {
                    for (var i = 0; i < deletelistdata.length; i++) {
                        if ($('#<%=gdsearch.ClientID%>').find("td:eq(5)", combypidrow[j]).html() == deletelistdata[i]) {
                            $('#<%=gdsearch.ClientID%>').find("td:eq(6)", combypidrow[j]).find("input[id$=Erxrefnohdr]").val('');
                            $('#<%=gdsearch.ClientID%>').find("td:eq(9)", combypidrow[j]).find("input[id$=txtchkReasonERXHdr]").val('');
                            $('#<%=gdsearch.ClientID%>').find("td:eq(12)", combypidrow[j]).find("input[type$=checkbox]").prop("checked", false);

                            $('#<%=gdsearch.ClientID%>').find("td:eq(5)", combypidrow[j]).html('<html><input name="ErxStatusUpdate_InProgress"><font color="red">' + "Up for Disp" + '</font></html>');

                            $('#<%=gdsearch.ClientID%>').find("p[id$=txtresultHdr1]", combypidrow[j]).html(function (_, html) {
                                return html.replace(/(Waiting for Auth)/g, "Up for Disp");
                            });

                            $('#<%=gdsearch.ClientID%>').find("p[id$=txtresultHdr1]", combypidrow[j]).html(function (_, html) {
                                return html.replace(/(Waiting for PA)/g, "Up for Disp");
                            });

                            $('#<%=gdsearch.ClientID%>').find("b[id$=ltdspensedate]", combypidrow[j]).html("");
                            $('#<%=gdsearch.ClientID%>').find("b[id$=LblAuth]", combypidrow[j]).html("");
                            $('#<%=gdsearch.ClientID%>').find("b[id$=LblAuthno]", combypidrow[j]).html("");

                            $('#<%=gdsearch.ClientID%>').find("td:eq(6)", combypidrow[j]).find("input[id$=hddismode]").val('');

                            $('#<%=gdsearch.ClientID%>').find("td:eq(12)", combypidrow[j]).find("font[color$=red]").html('Up for Disp');

                            $('#<%=gdsearch.ClientID%>').find("td:eq(12)", combypidrow[j]).find("font[color$=red]").css('background-color', '#D2B48C;');

                        }
                    }
                }
            }

            var HoCode = '<%=Session("HoCode")%>';
            var OuCode = '<%=Session("PHCode")%>';

            var date1 = $('#dtpFromDate').val();
            var date2 = $('#dtpToDate').val();
            var status = $('#cmbStatus1').val();
            var insurance = $('#cmbInsurancesearch').val();

            if ($('#<%=hidstrvoidpresstatus.ClientID%>').val() == "1") {
                $.ajax({
                    url: "ErxLinking_New.aspx/CancelErxBilling",
                    data: JSON.stringify({ deletelistdata: deletelistdata, HoCode: HoCode, OuCode: OuCode, strrsn: strrsn, txtremarks: txtremarks }),

                    dataType: "json",
                    type: "post",
                    contentType: "application/json; charset=utf-8",
                    success: function (data) {
                        if (data.d.length != 0) {


                            $('#<%=lblMsg5.ClientID%>')[0].innerText = data.d;
                            $("#<%=lblMsg5.ClientID%>").fadeIn().delay(4000).fadeOut();
                            BindSearchGrid12(HoCode, OuCode, date1, date2, status, insurance);
                            $(document).find("#<%=ddlErxcancelReason.ClientID%>").prop('selectedIndex', 0);
                            $(document).find("#<%=ddl_Insurance.ClientID%>").prop('selectedIndex', 0);
                        }
                        else {
                            $('#<%=lblMsg5.ClientID%>')[0].innerText = 'There is Some Error in Cancel Dispense';
                            $("#<%=lblMsg5.ClientID%>").fadeIn().delay(4000).fadeOut();
                            return false;
                        }
                    },

                    failure: function (data) { }

                });
            }
            else {
                $.ajax({
                    url: "ErxLinking_New.aspx/CancelErxBilling",
                    data: JSON.stringify({ deletelistdata: deletelistdata, HoCode: HoCode, OuCode: OuCode, strrsn: strrsn, txtremarks: remarks }),
                    dataType: "json",
                    type: "post",
                    contentType: "application/json; charset=utf-8",
                    success: function (data) {
                        if (data.d.length != 0) {

                            $('#<%=lblMsg5.ClientID%>')[0].innerText = data.d;
                            $("#<%=lblMsg5.ClientID%>").fadeIn().delay(4000).fadeOut();
                            BindSearchGrid12(HoCode, OuCode, date1, date2, status, insurance);

                            $(document).find("#<%=ddlErxcancelReason.ClientID%>").prop('selectedIndex', 0);
                            $(document).find("#<%=ddl_Insurance.ClientID%>").prop('selectedIndex', 0);

                        }
                        else {

                            $('#<%=lblMsg5.ClientID%>')[0].innerText = 'There is Some Error in Cancel Dispense';
                            $("#<%=lblMsg5.ClientID%>").fadeIn().delay(4000).fadeOut();
                            return false;
                        }
                    },

                    failure: function (data) { }

                });
            }

            return false;
        }
    </script>

    <script type="text/javascript">
        function getCheckedRowsDownload() {
            var strgetproddetase = "";
            var counterror = 0;
            var deletelistdataerx = new Array();
            $("#<%= gdsearch.ClientID%>").find("input[id$='chkSelectItem']").each(function (index, e) {
                if ($(this).is(":checked")) {

                    var RowId = $(this).closest("tr");
                    deletelistdataerx.push($('#<%= gdsearch.ClientID%>').find("td:eq(12)", $(this).closest("tr")).html());
                    deletelistdataerx.push($('#<%= gdsearch.ClientID%>').find("td:eq(13)", $(this).closest("tr")).html());
                    strgetproddetase = $('#<%= gdsearch.ClientID%>').find("td:eq(10)", $(this).closest("tr")).html();
                    if (strgetproddetase != "") {
                        var patname = $('#<%= gdsearch.ClientID%>').find("span:eq(1)", $(this).closest("tr")).text();

                        alert("Medicine Details Not Found for " + patname);

                        getProdDetails($('.newmedi'), "ErxLinking.aspx/GetItemDetails");

                        counterror++;

                        return false;

                    }

                    if (counterror > 0) {

                        return false;

                    }

                }

            });

            if ($("#<%= gdsearch.ClientID%> input[type='checkbox']:checked").length < 1) {
                $("#MessageCard").show();
                document.getElementById("<%=C1.ClientID%>").innerText = "<i class='fa fa-asterisk '></i>&nbsp;&nbsp;Please mark atleast one check for downloading eRx";

                document.getElementById("<%=C1.ClientID%>").style.backgroundColor = "Red";

                if (document.getElementById("<%=C1.ClientID%>").style.backgroundColor == "Red") {

                    document.getElementById("<%=C1.ClientID%>").style.color = "White";

                }

                document.getElementById("box-side").style.display = 'visible';

                $('#MessageCard').show();


                setTimeout(function () { $('#MessageCard').fadeOut('slow'); }, 3000);
                document.getElementById("C1").style.color = "White";

                return false;

            }
            else {
                if (deletelistdataerx != "") {
                    $("[id$='btndownloadbtnRefreshDownload']").click();
                }

                if ($('#<%=Gdbill.ClientID%>').find("table[id$='TBLerxbillhdr']").find("tr:not(td:nth-child(18)").html('')) {
                    $('#<%=Gdbill.ClientID%>').find("table[id$='TBLerxbillhdr']").find("tr").remove();

                }
                return true;

            }
        }
    </script>
    <%--End--%>

    <%--SeeMore Function Start--%>

    <script type="text/javascript">
        $('body').on("click", ".seedetails", function () {

            var Rowid = $(this).closest("tr");
            var RowidPopup = $(this);
            var col16Des = $("#ContentPlaceHolder1_gdsearch").find("td:eq(11)", Rowid.parent()).find("p[id$='txtresultHdr1']");
            var col9 = $('#ContentPlaceHolder1_gdsearch').find("td:eq(10)", Rowid.parent()).find("span[id$='ListPresno']");


            var imageSrc2 = $('img#editManual').attr('src');
            var listbillno = '';
            var listdate = '';
            var columntd = "";
            var itemname = "";
            var amount = "";
            var patientname = "";
            var arr1 = new Array();


            var PrscriptionValue = (col16Des.text()).split("~"); // Split the name here 
            for (i = 0; i < PrscriptionValue.length - 1; i++) {
                var strsno = (PrscriptionValue[i].split('|')[0]).replace("Provider Name:", "")

                columntd = "<td><font color = 'blue'><strong><font size='1.8'>" + PrscriptionValue[i].split('|')[0] + "</font></strong></font></td>"
                    + "<td>" + "<font color = 'blue' size='1.8'><strong>" + PrscriptionValue[i].split('|')[1] + "</strong></font>" + "</td>"
                    + "<td>" + "<font color = 'blue' size='1.8'><strong>" + PrscriptionValue[i].split('|')[2] + "</strong></font>" + "</td>"
                    + "<td>" + "<font color = 'Red' size='1.8'><strong>" + PrscriptionValue[i].split('|')[3] + "</strong></font>" + "</td>"
                    + "</tr>";


                listbillno += columntd;
            }
            strstyles = "style='color:#fff;border-bottom:solid 2px #fff;border : 1px solid White;'"; //'style' is optional, can remove Or just set as you needed. 
            str = "<table border=1 style='width:100%;'>"
                        + "<td  " + strstyles + "  bgcolor='#119aab'><font color='white'><strong><font size='1.8'  >" + "Provider Name" + "</font></strong></font></td>"
                        + "<td  " + strstyles + "bgcolor='#119aab'><font color='white'><strong><font size='1.8'  >" + "Status" + "</font></strong></font></td>"
                        + "<td " + strstyles + " bgcolor='#119aab'><font color='white'><strong><font size='1.8'  >" + "Date" + "</font></strong></font></td>"
                        + "<td " + strstyles + " bgcolor='#119aab'><font color='white'><strong><font size='1.8'  >" + "Reason" + "</font></strong></font></td>"
                        + listbillno
                        + "</table>";

            $(RowidPopup).tooltip("hide").popover("destroy");
            RowidPopup.popover({
                html: true,
                trigger: 'manual',
                placement: 'auto right',
                content: function () {
                    return str;
                }

            })

            RowidPopup.on("show.bs.popover", function (e) {

                if ($(".popover:contains('Downloaded')").css("top")) {

                    if (RowidPopup.parent().parent().closest("tr").next().find("td:contains('Bill:')") != "") {

                        $("#aspresultHdr").css("left", parseFloat(0.3) + "%");
                        $('.popover.bottom').css('left', '0%');
                    }
                }

            });
            $(RowidPopup).trigger("click");
        });

        $("#<%=asppagebtn.ClientID%>").on("click", function () {
            $('.popover.in').popover('destroy');
        });

    </script>
    <%--End --%>

    <script type="text/javascript">

        $("#<%=asppagebtn.ClientID%>").on("click", function () {
            $('.popover.in').popover('destroy');

        });
        $('select').on('change', function () {

            $('.popover.in').popover('destroy');
        });
    </script>

    <script type="text/javascript">
        $(document).on("click", "select", function () {
            $('.popover.in').popover('destroy');
        });
    </script>

    <script type="text/javascript">
        $('.popover.in').popover('destroy');

        $('select').on('change', function () {

            $('.popover.in').popover('destroy');

        });
    </script>

    <script type="text/javascript">
        var sortedColumn = 0;
        jQuery(document).ready(function ($) {

            sortTable(3, false);
            sortTable(3, false);
            $('#<%=gdsearch.ClientID%> thead th').click(function () {
                var column = $(this.cellIndex);
                if (column != sortedColumn) {
                    sortTable(column, true);
                    sortedColumn = column;
                }
                if (column == sortedColumn) {

                    sortTable(column, false);

                }
            });

        });
    </script>

    <script type="text/javascript">
        $.expr[":"].contains = $.expr.createPseudo(function (arg) {
            return function (elem) {
                return $(elem).text().toUpperCase().indexOf(arg.toUpperCase()) >= 0;
            };
        });
        $('body').on('keyup', '.txtsearch', function () {
            t = $(this).val();

            $(this).parents('tr:first').next('tr').find("td table tbody tr:not(:contains('" + t + "'))").hide();
            $(this).parents('tr:first').next('tr').find("td table tbody tr:contains('" + t + "')").show();
        });
        $(document).ready(function () {
            $('#gdsearch tr').hide();
        });
        $(document).on('click', '.seedetail', function () {
            if ($(this).parent().parent().next('tr').find('td table tbody tr').length) {
                if ($(this).parent().parent().next('tr').is(':visible')) {


                }
                else {

                    re = $(this).parent().parent().next('tr');
                    if ($(this).find('i.fa-plus-square').length) {
                        $(this).find('i.fa-plus-square').addClass('fa-minus-square').removeClass('fa-plus-square');
                    }
                    else {
                        $(this).find('i.fa-minus-square').addClass('fa-plus-square').removeClass('fa-minus-square');
                    }
                    re.fadeToggle(1800).focus();


                }
            }
            else {
                alert("no more details");
            }
        });
    </script>

    <script type="text/javascript">

        $('body').on("change", "#<%=gdsearch.ClientID%> input[type=checkbox]", function () {
            var rowId = $(this).closest('tr');
            var getAllBills = '';

            var getProvider = $(rowId).find('td:nth-child(3) font strong').text();
            var getBillStatus = $(rowId).find('td:nth-child(3) font strong').attr('id');
            var getBillNo = $(rowId).find('td:nth-child(3) span#ListPresno').text();
            var getBillDate = $(rowId).find('td:nth-child(10) b#ltpresdate').text();
            var getPatientID = $(rowId).find('td:nth-child(6) p#lblpatientnohdr ').text();
            var getPatientName = $(rowId).find('td:nth-child(7) b').text();
            var getPatientNo = $(rowId).find('td:nth-child(7) font').text();
            var getInsurance = $(rowId).find('td:nth-child(7) p#lblinsurancehdr').text();
            var getPres = $(rowId).find('td:nth-child(8) b#ltpresdate').text();
            var getPresby = $(rowId).find('td:nth-child(8) span#lblpresby').text();
            var getDispHistory = $(rowId).find('td:nth-child(9) p#txtresultHdr1').text();
            var getReason = $(rowId).find('td:nth-child(10) input[id$="txtchkReasonERXHdr"]').val();
            var getlistPrslno = $(rowId).find('td:nth-child(4) div#hiddenlistPresno b#lblListSlnoHdr').text();
            var getSplitPrslno = getlistPrslno.split(' ').join('');

            var gdsearchrow = $('#<%=gdsearch.ClientID%> tr td:nth-child(3) div#hiddenlistPresno b#lblListSlnoHdr:contains(' + getSplitPrslno + ')');



            var aaa = $('#<%=gdsearch.ClientID%>').find("td:eq(3)", $(this).closest("tr")).text();

        });

        $(document).on("change", "[id$=cmbInsurance]", function () {
            $(this).closest('tr').style.color = 'Red';

        });

        $(document).on("change", "#<%=gdsearch.ClientID%> input[type=checkbox]", function () {

            if (this.checked) {

                $("#<%=gdsearch.ClientID%> input[type=checkbox]").each(function () {
                    if ($(this).is(':disabled')) {
                    }
                    else {
                        this.checked = true;
                    }
                });
            } else {
                $("#ctl00_ContentPlaceHolder1_gdsearch input[type=checkbox]").each(function () {
                    this.checked = false;
                });
            }
        });

        $(document).on("change", "#<%=gdsearch.ClientID%> select", function () {

            $("#gdsearch input[type=checkbox]").each(function () {
                if ($(this).is(':disabled')) {
                }
                else {
                    this.checked = false;
                }
            });
        });

        $(document).on("change", "#<%=gdsearch.ClientID%> input[type=text]", function () {

            $("#gdsearch input[type=checkbox]").each(function () {
                if ($(this).is(':disabled')) {
                }
                else {
                    this.checked = false;
                }
            });
        });

    </script>

    <script type="text/javascript">
        $('body').on("click", "#<%=btnBill.ClientID%>", function () {


            $('#<%=DivGridBill.ClientID%>').show();




        });

        $('body').on("click", "#<%=BtnCanclePopupAddToListbill.ClientID%>", function () {


            $('#<%=DivGridBill.ClientID%>').hide();

        });

        $('body').on("click", "#<%=btnremovenone.ClientID%>", function () {


            $('#<%=DivGridBill.ClientID%>').hide();

        });


        $('body').on("click", "#<%=btnNone.ClientID%>", function () {

            $('#<%=DivGridBill.ClientID%>').show();




            return false;
        });

        $('body').on("click", '.removeerx', '', function () {
            var Rowid = $(this);
            $('#txtRefNo').val(this.value);

            $('#myModalCancelEligibility').show();

        });
    
      
    </script>

    <script type="text/javascript">
        function Download() {
            var sTo;
            var subject;
            var sBody;

            sTo = "user.one@mail.example, user.two@mail.example";
            subject = "Report Detalis for Given User";
            sBody = "Test";

            var url = "UpdateEligibilityStatus.aspx?UserName=" + sTo + "&Email=" + subject + "&Report=" + sBody;

            window.open(url, 'sysAdmin', 'width=900,status=yes,titlebar=no,toolbar=no,menubar=no,resizable=yes');


        }
    </script>

    <script type="text/javascript">
        $(document).ready(function () {
            $('#<%=gdsearch.ClientID%>').find("font[id$='tgo']").each(function () {

                tooltip: $(this).addClass('hasTooltip');

            });

        });
    </script>

    <script type="text/javascript">
        Number.prototype.noExponents = function () {
            var data = String(this).split(/[eE]/);
            if (data.length == 1) return data[0];

            var z = '', sign = this < 0 ? '-' : '',
                str = data[0].replace('.', ''),
                mag = Number(data[1]) + 1;

            if (mag < 0) {
                z = sign + '0.';
                while (mag++) z += '0';
                return z + str.replace(/^\-/, '');
            }
            mag -= str.length;
            while (mag--) z += '0';
            return str + z;
        }
    </script>

    <script type="text/javascript">
        $('body').on('click', '[id*=Gdbill] [id*=chkbill]', function () {

            var rowId = $(this).closest('tr');
            var getselectProvider = $(rowId).find('td:nth-child(2)').text();
            var getselectBillStatus = $(rowId).find('td:nth-child(2)').attr('id');


            if ($('#<%=Gdbill.ClientID%> tbody tr td #Provider:contains(' + getselectProvider + ')')) {

                if (getselectBillStatus == "Up for Disp")
                {
                    if ($(this)[0].checked) {
                        $('#<%=Gdbill.ClientID%> tbody tr td #Provider:contains(' + getselectProvider + ')').closest('tr').find('input[name="chkbill"]').prop("checked", true);

                    }
                    else {

                        $('#<%=Gdbill.ClientID%> tbody tr td #Provider:contains(' + getselectProvider + ')').closest('tr').find('input[name="chkbill"]').prop("checked", false);

                    }

                }
            }
        });

    </script>

    <script type="text/javascript">
        $(document).ready(function () {
            $('[data-toggle="tooltip"]').tooltip();
        });

    </script>


    <script type="text/javascript">
        $(document).ready(function () {
            $('#<%=gdsearch.ClientID%>').find('#tbltooltip').closest('tr').find('#btnseedetails').attr("data-placement", "auto right");

            $('#<%=gdsearch.ClientID%>').find('#ListPresno').closest('tr').find('#btnseedetails').attr("data-placement", "bottom");


        });


    </script>

    <script type="text/javascript">


        $('body').on("click", ".getElgcblink", function () {


            $("#ctl00_ContentPlaceHolder1_lblheadertext").text('Get Eligibility');


        });

    </script>

    <script type="text/javascript">


        $('body').on("click", ".getElgcblinkCancelEligibilty", function () {


            $("#ctl00_ContentPlaceHolder1_lblheadertext").text('Cancel Eligibility');


        });

    </script>

    <script type="text/javascript">


        $('body').on("click", ".delpresreason", function () {


            $("#ctl00_ContentPlaceHolder1_lblheadertext").text('Delete Prescription');


        });

    </script>

    <script type="text/javascript">


        $('body').on("click", ".ChangeStatuspres", function () {


            $("#ctl00_ContentPlaceHolder1_lblheadertext").text('Modify Patient');


        });

    </script>

    <extension type="CasabEx.CasabEx,CasabEx.CasabEx">
        <ContextMenu>
            <Group text="Clinical">
                <Item text="Consultation Note" href="../Consultation/ProgressNotes.aspx" />
                <Item text="Patient Vitals" href="../Emr/PatientMonitoring.aspx" />
                <Item text="Pending Lab" href="../Dashboard/LabRegistration.aspx" />
                <Item text="Pending Radiotology" href="../Dashboard/RadiologyRegistration.aspx" />
                <Item text="Diagnosis" href="../Emr/PatientDiagnosis.aspx" />
                <Item text="Active Medication" href="../Emr/PatientMedication.aspx" />
                <Item text="Discharge Patient" href="../Emr/Discharge.aspx" />
            </Group>
            <Group text="Related">
                <Item text="Nurses Pending Task" href="../Nurses/NursesTask.aspx" />
                <Item text="Patient Vaccination" href="../Dashboard/PatientVaccination.aspx" />
                <Item text="Pending Discharge" href="../incharge/DischargePatientView.aspx" />
            </Group>
        </ContextMenu>
    </extension>


    <script type="text/javascript">

        $(document).ready(function () {
            $('#<%=gdsearch.ClientID%>').find("input[name$='chkbillgdsearch']").each(function () {

                $(this).click(function (e) {


                    if ($(this).is(":checked")) {
                        var getpayvalue = $(this).attr('id', 'chkpayvalue');
                        $(this.parentElement.parentElement).find("#result").css("font-size", "15px");
                        $(this.parentElement.parentElement).find("#result").css("color", "#1076bb");
                        $(this.parentElement.parentElement).find("#result").css("background-color", "#f59a20");

                        $(this.parentElement.parentElement).find("#result").css("font-style", "italic");
                        $(this.parentElement.parentElement).find("#result").prop("checked", true);

                    }
                    else if ($(this).parent().parent().children()) {

                        $(this.parentElement.parentElement).find("#result").css("font-size", "15px");
                        $(this.parentElement.parentElement).find("#result").css("color", "#1076bb");
                        $(this.parentElement.parentElement).find("#result").css("background-color", "#f59a20");

                        $(this.parentElement.parentElement).find("#result").css("font-style", "italic");
                        $(this.parentElement.parentElement).find("#result").prop("checked", true);

                    }
                    else {
                        var getpayvalue = $(this).attr('id', 'bill');
                        $(this.parentElement.parentElement).find("#result").css("font-size", "12px");
                        $(this.parentElement.parentElement).find("#result").css("color", "red");
                        $(this.parentElement.parentElement).find("#result").css("background-color", "blue");
                        $(this.parentElement.parentElement).find("#result").css("font-style", "italic");

                        $(this.parentElement.parentElement).find("#result").prop("checked", false);


                    }

                });
            });

        });

    </script>

    <script language="javascript" type="text/javascript">
        var timeout1 = 5000;
        var closeTimer1;

        $(document).ready(function () {

            $('#<%=gdsearch.ClientID%> td #imgberject').each(function () {

                $(this).mouseover(

         function () {

             var imgpopup = $(this);

             var loading = "";

             var imgOrgTitle = imgpopup.parents('td:first').next('td').find('#C1').text();

             if ($('#reson').length)

                 $('#reson').remove();

             loading += '<div class="tooltip fade in top"  id="reson"   style="position:fixed;top:0" onmouseover="mopenS(this);" onmouseout="mcloseS(); ">'

              + '<div class="tooltip-inner" style="white-space:nowrap;text-align:left;color:white;">' + imgOrgTitle + '</div></div>';

             imgpopup.append(loading);

         },
         function () {

             mcloseS();

         }

         );

            });

        });

        function mopenS(d) {
            cancelCloseTimer1();

        }

        function mcloseS() {
            closeTimer1 = setTimeout(close_nextS, timeout1);
           

        }

        function close_nextS() {
            $('#reson').remove();

        }

        function cancelCloseTimer1() {

            if (closeTimer1) {

                clearTimeout(closeTimer1);

                closeTimer1 = null;

            }
        }
    </script>

    <script type="text/javascript">

        function getchkonlylistcheckedrows(rowno) {

            var currow = $(document).find('#GditemRow' + rowno);

            var curitemno = $(currow).find("[id$='txtitemcodehdr']").val();


            $("#ctl00_ContentPlaceHolder1_gditems tr").each(function () {
                var itemno = $(this).find("[id$='txtitemcodehdr']").val();
                var checkbox = $(this).find("[id$='ChkItemSelect']");
                if (itemno == curitemno) {

                }
                else {
                    if (currow.find("[id$='ChkItemSelect']").is(':checked')) {
                        if (checkbox.is(':checked')) {
                            $(this).prop('checked', false);
                            $(this).prop('disabled', true);
                        }
                    }
                    else {
                        $(this).prop('checked', false); $(this).prop('disabled', false);
                    }
                }

            })
        }

    </script>

      <script type="text/javascript">


          $('body').on('change', '[id*=gditems] [id*=ChkItemSelect]', function () {

              var rowId = $(this).closest('tr');

              var insname = $(rowId).closest('tr').find('[id$="cmbInsPolicyItmHdr"]').val();

          });

</script>


<%--LinkButton in GridView Issue Click Worked after 2 Time. So This Script Runs Before the Page Postback and Writes the value on Hidden Field useful for Creating warning Message  --%>
    <script type="text/javascript">

        $('body').on("click", ".delpres", function () {


            var rowId = $(this).parent();
            var rowId1 = $(this).closest('tr');
            var msgvalue = "";
            var charPresno = $(rowId).attr('id');
            var checkstatus = $(this).parent().parent().find('#ltstatus').text();

            if (checkstatus == "Waiting for Auth") {

                msgvalue = "v1~This Prescription In Waiting For Auth ";
                document.getElementById("<%=hfhdrvldn.ClientID%>").value = msgvalue;

                return false;

            }

            else if (checkstatus == "Downloaded") {

                msgvalue = "v1~This Prescription In Downloaded ";
                document.getElementById("<%=hfhdrvldn.ClientID%>").value = msgvalue;

                return false;

            }

            else {


            }

        });


    </script>

     <script type="text/javascript">

         //Popover CancelDispense
         $(document).on("click", ".CancelDispense", function () {

             if ($("#hidDisp").val() == "") {

                 if ($(this).parent().siblings().find("p[id$='txtresultHdr1']").text().trim().length > 0 && $(this).parent().siblings().find("p[id$='txtDispHistoryHdr']").text().trim().length <= 0) {

                     var RowId = $(this).closest("tr");
                     var RowIdpopup = $(this);


                     var imageSrc2 = $('img#editManual').attr('src');
                     var listbillno = '';
                     var listdate = '';
                     var columntd = "";
                     var itemname = "";
                     var amount = "";
                     var patientname = "";
                     var arr1 = new Array();

                     $('#ContentPlaceHolder1_gdsearch').find("td:eq(9)", RowId.parent()).find("a[id$='CancelDispensebtn']").attr('title', '');

                     var col16Des = $("#ContentPlaceHolder1_gdsearch").find("td:eq(11)", RowId.parent()).find("p[id$='txtresultHdr1']");

                     var PrscriptionValue = (col16Des.text()).split("~"); // Split the name here 
                     for (i = 0; i < PrscriptionValue.length - 1; i++) {

                         var strsno = (PrscriptionValue[i].split('|')[0]).replace("Provider Name:", "")


                         columntd = "<td><font color = 'blue'><strong><font size='1.8'>" + PrscriptionValue[i].split('|')[0] + "</font></strong></font></td>"
        + "<td>" + "<font color = 'blue' size='1.8'><strong>" + PrscriptionValue[i].split('|')[1] + "</strong></font>" + "</td>"
        + "<td>" + "<font color = 'blue' size='1.8'><strong>" + PrscriptionValue[i].split('|')[2] + "</strong></font>" + "</td>"
         + "<td>" + "<font color = 'Red' size='1.8'><strong>" + PrscriptionValue[i].split('|')[3] + "</strong></font>" + "</td>"
        + "</tr>";



                         listbillno += columntd;
                     }

                     strstyles = "style='color:#fff;border-bottom:solid 2px #fff;border : 1px solid White;'"; //'style' is optional, can remove Or just set as you needed. 
                     str = "<table border=1 style='width:100%;'>"
         + "<td  " + strstyles + "  bgcolor='#119aab'><font color='white'><strong><font size='1.8'  >" + "Provider Name" + "</font></strong></font></td>"
         + "<td  " + strstyles + "bgcolor='#119aab'><font color='white'><strong><font size='1.8'  >" + "Status" + "</font></strong></font></td>"
         + "<td " + strstyles + " bgcolor='#119aab'><font color='white'><strong><font size='1.8'  >" + "Date" + "</font></strong></font></td>"
         + "<td " + strstyles + " bgcolor='#119aab'><font color='white'><strong><font size='1.8'  >" + "Reason" + "</font></strong></font></td>"

         + listbillno

         + "</table>";


                     $(RowIdpopup).popover('destroy');
                     $('#popover-category-CancelDispense').css('text-align', 'center');
                     $(RowIdpopup).popover({

                         html: true,
                         container: 'body',
                         trigger: 'manual',
                         content: function () {

                             return str;


                         },
                         placement: 'right'

                     });
                     $('#hidDisp').val("1");
                     $(RowIdpopup).trigger("click");


                     $(RowIdpopup.parent().children('div.popover').show("slow"))



                 }
             }

             return false;
         });

         // Popover End


    </script>


     <script type="text/javascript">

         $(document).on('change', '[id*=gdsearch] [id*=chkbillgdsearch]', '', function () {

             var currow = $(this).closest('tr');

             var ProvName = $(currow).find("td:eq(3)").find("font:eq(0) strong").text();


             $("#ContentPlaceHolder1_gdsearch find[id$='chkbillgdsearch']:checked").each(function () {

                 var currowcheck = $(this).closest('tr');


                 var ProvName1 = $(currowcheck).find("td:eq(3)").find("font:eq(0) strong").text();


                 var CheckBoxCount = $(this).length;


                 if (CheckBoxCount == "1") {


                     if (ProvName1 == ProvName) {

                         var currow1 = $(this);

                         $(currow1).each('select[id$="cmbStatus"]', function () {

                             var choice = $(this).find(this.options[this.selectedIndex]).val();
                             if (choice == "Downloaded") {

                                 $(this.parentElement.parentElement).find("[id$='chkbillgdsearch']").prop("checked", false);
                                 return false;


                             }
                             else

                             {
                             }
                         });


                     }
                 }

             });

         });

    </script>

  <%--TOOLTIP BILL RESULT COLUMN + CHECKED FUNCTION --%>

         

    <script type="text/javascript">

        //Black Red Change Strike in grid Billamount (MaxVisit)
        $(function () {

            $('#<%=gdsearch.ClientID%> tr').each(function () {
                if ($(this).find("#tgo").text().indexOf("Max Visit Exceeded") != -1) {
                    $(this).find("#tgo").closest("tr").addClass("Removed");
                }

            });

        });
        //End Of Black 


    </script>

    <%--Tooltip Start--%>

    <script language="javascript" type="text/javascript">
        var timeout = 500;
        var closeTimer;
        $(document).ready(function () {

            $('#<%=gdsearch.ClientID%>').find(".getElgcblink").each(function () {


                $(this).mouseover(

         function () {

             var imgpopup = $(this);

             var imgOrgTitle = imgpopup.parents('td:first').next('td').find('#ListPresno').text();


             if ($('#reson').length)

                 $('#reson').remove();

             Tooltip = "<div  class='tooltip' id='reson' style='position:fixed;top:0; padding:4px; -webkit-border-radius: 4px;-moz-border-radius: 4px; border-radius: 4px;  ' 'blue '-moz-linear-gradient(center top , blue , black)repeat scroll 0 0 transparent'; filter:progid:DXImageTransform.Microsoft.gradient(startColorstr='#696969', endColorstr='#898F9C')fixed left top' ' linear-gradient(top, #696969 0%, black 100%) fixed left top' onmouseover='mopen(this);'  onmouseout='mclose(this); '>"
              +"<div class='tooltip-inner' style='white-space:nowrap;text-align:left;color:white;'>" + imgOrgTitle + "</div></div>";

             imgpopup.append(Tooltip);

         },


         function () {

             mclose(this);

         }

         );

            });

        });


        function mopen(d) {
            cancelCloseTimer();

        }

        function mclose(d) {
            closeTimer = setTimeout(close_nexts, timeout);
        }

        function close_nexts() {
            $('#reson').remove();

        }

        function cancelCloseTimer() {

            if (closeTimer) {

                clearTimeout(closeTimer);

                closeTimer = null;

            }
        }
    </script>



    <%--TOOLTIP BILL RESULT COLUMN + CHECKED FUNCTION END--%>

    <style type="text/css">


        
    </style>

    <script type="text/javascript">

        $(document).on("click", "[id*=asppostbtn]", function grid_radio() {
            $("[id$=gdgridpager]:first").next().click();
        });

        $(document).on('click', '.SendPA', function grid_radio() {
            InOutCheck1($(this), 0, 1, "gdsearch", document);

        });

        function InOutCheck1(curRow, rowIndex, dIndex, gdId, rowsDiv) {
            var cl = ('<%=gdsearch.ClientID%>');
            var row = $(curRow).closest("tr");
            var cell = row.find(cl);

            $(gdId + " .SendPA").eq(rowIndex).find(cl).first().css({
                color: "#20B040",
            });
            $(gdId + " .SendPA").eq(rowIndex).find(cl).first().text("SENT");

            $("div#" + $(curRow).attr('id') + " .SendPA").find(cl).first().css({
                color: "#20B040",
            });
            $("div#" + $(curRow).attr('id') + " .SendPA").find(cl).first().text("SENT");

        }
    </script>




</head>
<body>
    
    <form id="form2"  runat="server">
        
        
  
        <input type="hidden" id='hidcurdate' runat="server" />
        <input type="hidden" id='hidcurday' runat="server" />
        <input type="hidden" id='hidcurmonth' runat="server" />
        <input type="hidden" id='hidcuryear' runat="server" />
        <input type="hidden" id='hidrefno' runat="server" />
        <input type="hidden" id='hidmemid' runat="server" />
        <input type="hidden" id='hiddrslno' runat="server" />
        <input type="hidden" id='hiderxupid' runat="server" />

        <input type="hidden" id='hfptno' runat="server" />
        <input type="text" id='txterxrefno' runat="server" name='txterxrefno' class='input_single ' maxlength='10' value='' placeholder="Erx Ref No" />
        <input id='txtmemid' name='txtmemid' runat="server" class="input_single" placeholder="Member ID" />
        <input type="text" id='txtPatientName' runat="server" name='txtPatientName' class='input_single' maxlength='100' value='' placeholder="Patient Name" />
        <input type="text" id='txtPatientNo' runat="server" name='txtPatientNo' class='input_single' maxlength='100'  placeholder="Patient ID" value="" />
        <select id='cmbStatus' runat="server" name='cmbStatus' class="input_single W93"  placeholder="Status">
            <asp:ListItem Value=""></asp:ListItem>
          
            <asp:ListItem Value="Bill Now">Bill Now</asp:ListItem>
            <asp:ListItem Value="Download eRx">Download eRx</asp:ListItem>
             <asp:ListItem Value="Send P.A. Req.">Send P.A. Req.</asp:ListItem>
            <asp:ListItem Value="Update Dispense">Update Dispense</asp:ListItem>
            <asp:ListItem Value="Waiting for Auth">Waiting for Auth</asp:ListItem>

        </select>

            <asp:ScriptManager ID="ScriptManager1" runat="server">
           
        </asp:ScriptManager>
        
        <asp:Button ID="aspsearchBtn" runat="server" Style="display: none" UseSubmitBehavior="false" />
        <asp:Button ID="aspsendPABtn" runat="server" Style="display: none" UseSubmitBehavior="false" />
        <asp:Button ID="aspdownloadERXBtn" runat="server" Style="display: none" UseSubmitBehavior="false" />
        <asp:Button ID="aspupadetDispnBtn" runat="server" Style="display: none" UseSubmitBehavior="false" />
        <asp:Button ID="aspWaitngForAuthBtn" runat="server" Style="display: none" UseSubmitBehavior="false" />
        <asp:Button ID="aspremoveBtn" runat="server" Style="display: none" UseSubmitBehavior="false" />
        <asp:Button ID="btnRefreshDownload" runat="server" Style="display: none" UseSubmitBehavior="false" />


        <script type="text/javascript">

            $('#myModalErxcancel').modal('show'); 
        </script>

    </form>
</body>
</html>
