// The eRx linking page's own script: it joins the visible controls to the hidden server buttons and holds the
// functions that the server's scripts call (ShowError, setdate, setPageNation, updatedispnc, AllergicMedicine, ...).
(function ($) {
    'use strict';

    var pageSize = 10;

    // The server button that takes a row's next step, by the status on the row's action button.
    var statusButtons = {
        'Send P.A. Req.': 'aspsendPABtn',
        'Download eRx': 'aspdownloadERXBtn',
        'Update Dispense': 'aspupadetDispnBtn',
        'Waiting for Auth': 'aspWaitngForAuthBtn',
        'Bill Now': 'btnStatusCheck'
    };

    // The last element matching selector that stands before el in the document: the row's own field, whether the
    // list's rows render as table rows or not.
    function rowField(el, selector) {
        return $(selector).filter(function () {
            return (this.compareDocumentPosition(el) & Node.DOCUMENT_POSITION_FOLLOWING) !== 0;
        }).last();
    }

    // Copies the clicked row's ERXUPID, eRx ref and drslno into the fields that the server's handlers read.
    function selectRow(el) {
        $('#hiderxupid').val(rowField(el, 'input[id*="hidrptupID"]').val());
        $('#hidrefno').val($.trim(rowField(el, '[id="rptErxtblerxrefno"]').text()));
        $('#hiddrslno').val(rowField(el, 'input[id*="hidrptdrslno"]').val());
    }

    function selectedErx() {
        return $('#hidrefno').val() || $('#hiderxupid').val();
    }

    window.ShowError = function (title, message) {
        var box = $('#divShowError');
        if (!box.length) {
            box = $('<div id="divShowError" role="alertdialog" style="position: fixed; z-index: 6000; top: 30%; left: 35%; ' +
                'width: 30%; padding: 12px; background: #fff; border: 1px solid #5c87b2; box-shadow: 0 2px 8px #888;">' +
                '<b class="title"></b><p class="message"></p><input type="button" class="NewButton" value="OK" /></div>');
            box.find('input').on('click', function () { box.hide(); });
            $('body').append(box);
        }
        box.find('.title').text(title);
        box.find('.message').text(message);
        box.show();
    };

    // Fills empty date boxes with the counter's working date and masks them as dd/mm/yyyy.
    window.setdate = function () {
        $(function () {
            $('#txtFromDate, #txtToDate').each(function () {
                if (!$(this).val()) { $(this).val($('#hidcurdate').val()); }
            });
            if ($.fn.mask) { $('.datefortxt').mask('99/99/9999'); }
        });
    };

    // Shows the eRx list a page of rows at a time, where its rows are table rows.
    window.setPageNation = function () {
        $(function () {
            var rows = $('[id="rptErxtblSLNO"]').closest('tr');
            $('#divPageNation').remove();
            if (rows.length <= pageSize) { rows.show(); return; }
            var pager = $('<div id="divPageNation" class="pagebreak"></div>');
            var showPage = function (page) {
                rows.hide().slice(page * pageSize, (page + 1) * pageSize).show();
                pager.find('a').css('font-weight', 'normal').eq(page).css('font-weight', 'bold');
            };
            for (var page = 0; page * pageSize < rows.length; page++) {
                $('<a href="#" style="margin: 0 4px;"></a>').text(page + 1).data('page', page).appendTo(pager);
            }
            pager.on('click', 'a', function (e) { e.preventDefault(); showPage($(this).data('page')); });
            rows.last().closest('table').after(pager);
            showPage(0);
        });
    };

    // The server calls it before the dialog's markup has been read.
    window.AllergicMedicine = function () {
        $(function () { $('#divAllergicMedicine').css('display', 'block'); });
    };

    window.updatedispnc = function () {
        $('#btnUpdateDispense').trigger('click');
    };

    // Stand-ins for the larger program's exchange of eRx and authorisations with the payers, and its billing, which
    // this page does not hold: each tells the person which step was handed on, for which eRx where there is one.
    function handedOn(step, erx) {
        erx = arguments.length > 1 ? erx : selectedErx();
        ShowError('Information', step + (erx ? ' for eRx ' + erx : '') + ' is handed on to the pharmacy system.');
    }
    window.sendPA = function () { handedOn('Send P.A. request'); };
    window.downloadERX = function () { handedOn('Download eRx'); };
    window.removeUpdatedStat = function () { handedOn('Remove status'); };
    window.billNow = function () { handedOn('Bill now'); };
    // Runs after every search; the new authorisations arrive through the exchange, so it stays quiet here.
    window.GetNewAuthentication = function () { };

    $(document).on('click', '#searchBtn, #RefreshBtn', function () {
        $('#aspsearchBtn').trigger('click');
    });

    $(document).on('click', '[id="rptErxtblnxtact"]', function () {
        var target = statusButtons[$(this).val()];
        if (!target) { return; }
        selectRow(this);
        $('#divLoading').css('display', 'block');
        $('#' + target).trigger('click');
    });

    $(document).on('click', '[id="removeBtn"]', function () {
        selectRow(this);
        $('#aspremoveBtn').trigger('click');
    });

    $(document).on('click', '[id="btnView"]', function () {
        selectRow(this);
        $('#hfDignosysDrslno').val(rowField(this, 'input[id*="hidrptdrslno"]').val());
        $('#btErxEdit').trigger('click');
    });

    $(document).on('click', '#btSave', function (e) {
        e.preventDefault();
        $('#bterxDiagnosisSave').trigger('click');
    });

    $(document).on('click', '#btRefresh', function (e) {
        e.preventDefault();
        $('#btnRefreshDownload').trigger('click');
    });

    $(document).on('click', '#CloseButton', function (e) {
        e.preventDefault();
        $('#divPriorRequest').css('display', 'none');
    });

    // Sends the prior request of the eRx that the dialog shows, as its row's Send P.A. Req. button does.
    $(document).on('click', '#btPriorRequest', function (e) {
        e.preventDefault();
        $('#aspsendPABtn').trigger('click');
    });

    // The diagnosis footer posts what is typed into its boxes in their hidden fields too, as EditRow fills them.
    var footerHiddenFields = { txtDiagnosis: 'hidFootDiagnosis', cmbType: 'hidfootType' };
    $(document).on('input change', '[id$="_txtDiagnosis"], [id$="_cmbType"]', function () {
        var box = this.id.replace(/^.*_/, '');
        $('#' + this.id.slice(0, -box.length) + footerHiddenFields[box]).val($(this).val());
    });

    // F10 in the edit dialog lists the patient's allergies (lblAllergyMedicine: 'Press F10').
    $(document).on('keydown', function (e) {
        if (e.which === 121 && $('#divPriorRequest').is(':visible')) {
            e.preventDefault();
            $('#btAllergicMed').trigger('click');
        }
    });

    $(document).on('click', '#CancelDispensebtn', function () {
        $('#txtErxRefNoCancel').val('');
        $('#btbindgrid').trigger('click');
    });

    $(document).on('click', '#btnCancelErxSerach', function (e) {
        e.preventDefault();
        $('#btnERXCancelDispense').trigger('click');
    });

    $(document).on('click', '#GetnewAuthBtn', function () { handedOn('Get new authorisation'); });
    $(document).on('click', '#ExtErxBtn', function () { handedOn('External eRx'); });
    $(document).on('click', '#btnRefund', function (e) {
        e.preventDefault();
        handedOn('Refund & cancel', $.trim($('#txtErxRefNoCancel').val()));
    });
})(jQuery);
