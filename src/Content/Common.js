// The store pages' own script. It loads jQuery, which the build copies beside it, then drives the
// search fields and presses the hidden server buttons (BtnSearchTemp, btnClearTemp, btnFind).
document.write('<script src="../Content/jquery.min.js" type="text/javascript"><\/script>');

var dateFields = '#txtReqSitionDateFrom, #txtReqSitionDateTo, #lblFromDate, #lblToDate';

function formatDate(day) {
    return ('0' + day.getDate()).slice(-2) + '/' + ('0' + (day.getMonth() + 1)).slice(-2) + '/' + day.getFullYear();
}

// One to Five Days fill From with today less N-1 days and To with today; Period shows the date boxes.
function checkDuration() {
    var duration = $('#ddlSearchDuration').val();
    $(dateFields).toggle(duration == 'DT');
    if (duration != 'DT') {
        var day = new Date();
        $('#txtReqSitionDateTo').val(formatDate(day));
        day.setDate(day.getDate() - (duration - 1));
        $('#txtReqSitionDateFrom').val(formatDate(day));
    }
}

// Requisition ID shows the number box; Requisition Date shows "Last:" with its duration.
function checkSearchType() {
    var byNumber = $('#ddlSearchType').val() == 'ReqID';
    $('#txtRequesitionNo').toggle(byNumber);
    $('#ddlSearchDuration, label[for=ddlSearchDuration]').toggle(!byNumber);
    if (byNumber) {
        $(dateFields).hide();
    }
}

function ShowError(title, message) {
    alert(title + ': ' + message);
}

// Marks the row of the given Show Item button as the chosen one.
function setactive(clientId) {
    $('#div1 tr').removeClass('active');
    $('#' + clientId).closest('tr').addClass('active');
}

// Bound to the document, so they keep working after the UpdatePanel replaces its content.
document.addEventListener('DOMContentLoaded', function () {
    $(document).on('click', '#btnSearch', function () {
        $('#txthidSearchType').val($('#ddlSearchType').val());
        $('#BtnSearchTemp').click();
    });
    $(document).on('click', '#imgClear', function () {
        $('#btnClearTemp').click();
    });
    $(document).on('change', '#ddlSearchType, #ddlSearchDuration', function () {
        checkDuration();
        checkSearchType();
    });
    $(document).on('click', '#div1 tbody tr', function (event) {
        if (!$(event.target).is('input')) {
            $('#hdnActive').val($(this).find('input[id*=hdnSe_no]').val());
            $('#btnFind').click();
        }
    });
});
