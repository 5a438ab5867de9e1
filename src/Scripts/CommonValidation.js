// Input checks and messages shared by the pharmacy store pages.

// Lets a key through only where it types a digit (control keys pass too).
function numOnly(e) {
    var code = e.which || e.keyCode;
    return code < 32 || (code >= 48 && code <= 57);
}

// Shows a message of the server code to the user: its kind (Info, Warning, Error) as the title.
function ShowError(kind, message) {
    var $box = $('#ShowErrorBox');
    if (!$box.length) $box = $('<div id="ShowErrorBox"></div>').appendTo('body');
    $box.text(message).dialog({ title: kind, modal: true, buttons: { OK: function () { $(this).dialog('close'); } } });
}
