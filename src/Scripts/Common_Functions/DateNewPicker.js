// Date picker for the read-only date boxes: writes the chosen date into the box as dd/MM/yyyy.
function DateNewCal(id) {
    $('#' + id).datepicker({ dateFormat: 'dd/mm/yy' }).datepicker('show');
}
