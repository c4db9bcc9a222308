// The appointment list's own script: arrival, call, messages and the date controls.

var Answers = { NO: 'No room is set for this machine', E: 'Session expired, please sign in again', F: 'Failed' };

function ShowError(title, message) {
    $('<div></div>').text(message).dialog({
        title: title, modal: true,
        buttons: { Ok: function () { $(this).dialog('destroy').remove(); } }
    });
}

// Posts to a shared WebMethod of the page and hands its answer ("F" when the call fails) to done.
function CallPageMethod(name, data, done) {
    $.ajax({
        type: 'POST', url: 'RadiologyAppointmentList.aspx/' + name, data: JSON.stringify(data),
        contentType: 'application/json; charset=utf-8', dataType: 'json',
        success: function (result) { done(result.d); },
        error: function () { done('F'); }
    });
}

function RowValue(el, id) {
    return $(el).closest('tr').find('input[id*="' + id + '"]').val();
}

function MarkArrival(el) {
    CallPageMethod('MarkArrival', { BkSlno: RowValue(el, 'hidbkslno') }, function (answer) {
        if (answer == 'S') {
            $('#btnrefresh').click();
        } else {
            ShowError('Error', Answers[answer]);
        }
    });
}

function UnMarkArrival(el) {
    $('#hidMbkslno').val(RowValue(el, 'hidAbkslno'));
    $('#divConfirmation').dialog({
        modal: true,
        buttons: {
            Yes: function () { $(this).dialog('destroy'); $('#btnunmarkArrival').click(); },
            No: function () { $(this).dialog('destroy'); }
        }
    });
}

function CallPatient(el) {
    var call = { Ptid: RowValue(el, 'hidPtno'), EqCode: RowValue(el, 'HidEqCode'), token: RowValue(el, 'hidToken') };
    CallPageMethod('CallPatient', call, function (answer) {
        ShowError(answer == 'S' ? 'Info' : 'Error', answer == 'S' ? 'Patient Called' : Answers[answer]);
    });
}

// Wires btnShowDate (a datepicker) and btnNextDate (one day on): the day goes into
// txtSelectedDate as dd/MM/yyyy and btnrefresh reloads both lists.
function SetDatepickers() {
    $(function () {
        var selected = function () {
            try { return $.datepicker.parseDate('dd/mm/yy', $('#txtSelectedDate').val()) || new Date(); } catch (e) { return new Date(); }
        };
        var show = function (day) {
            $('#txtSelectedDate').val($.datepicker.formatDate('dd/mm/yy', day));
            $('#btnrefresh').click();
        };
        $('#btnShowDate').off('click').on('click', function () {
            $('#txtSelectedDate').datepicker('dialog', selected(), function (text) {
                show($.datepicker.parseDate('dd/mm/yy', text));
            }, { dateFormat: 'dd/mm/yy' });
        });
        $('#btnNextDate').off('click').on('click', function () {
            var day = selected();
            day.setDate(day.getDate() + 1);
            show(day);
        });
    });
}

SetDatepickers();
