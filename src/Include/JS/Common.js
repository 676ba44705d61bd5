// Scripts of the billing pages that the server registers or the boxes call.

// Date pickers on the refund dates; the server registers this after each load and async postback,
// and runs it before the panel's boxes stand in the page on the first load, so it waits for them.
function dateload() {
    $(function () {
        $('#txtRefrmdate, #txtReTodate').datepicker({ format: 'dd/mm/yyyy', autoclose: true });
    });
}

function ShowError(title, message) {
    alert(title + ': ' + message);
}

// Lets only digits (and keys that type no character) into a box.
function numOnly(e) {
    var key = e.which || e.keyCode;
    return key < 32 || (key >= 48 && key <= 57);
}
