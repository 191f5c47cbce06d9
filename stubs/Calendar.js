// Stand-in for the program's calendar script, which is not part of this project; start.sh serves it at
// Include/JS/Calendar.js. NewCal opens jQuery UI's datepicker on the box and writes the picked date as dd/MM/yyyy.
function NewCal(id, format) {
    var open = function () {
        $('#' + id).datepicker({ dateFormat: 'dd/mm/yy' }).datepicker('show');
    };
    if ($.fn.datepicker) {
        open();
    } else {
        $.getScript('../Include/JS/jquery-ui.min.js', open);
    }
}
