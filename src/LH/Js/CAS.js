// The page's own functions: its messages, the Refund Date box's date picker and the number boxes' key filter.

// Shows the user a message under its title.
function ShowError(title, message) {
    alert(title + ': ' + message);
}

// Gives the Refund Date box a date picker that fills dd/MM/yyyy; run again once the UpdatePanel has replaced the box.
function dateload() {
    $('#txtRefdate').datepicker({ dateFormat: 'dd/mm/yy' });
}
document.addEventListener('DOMContentLoaded', dateload);

// Lets digits and control keys through a keypress, and nothing else.
function numOnly(e) {
    var key = e.which === undefined ? e.keyCode : e.which;
    return key < 32 || (key >= 48 && key <= 57);
}
