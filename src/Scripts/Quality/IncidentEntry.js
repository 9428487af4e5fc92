// Client script of the Incident Report page (~/NS/IncidentEntry.aspx).
// Needs jQuery 2, jQuery UI (tabs, autocomplete) and the jquery-datetimepicker full build, loaded
// before it, and the globals the page's head writes: CallFrom, Status and sAllowedTypes.
// The server's scripts and the markup call ShowError, DrawDatePicker, LoadIncidentType, Setwindow,
// setHeight, scrolltbl, HideTabs, Clrscr, AttachImageFiles and selectValue by these names.
// Everything inside UpdatePanel1 is replaced after each partial postback, so events are bound to
// the document and the widgets are set up again after each one (PageContent).

var DateTimeFormat = 'd/m/Y h:i:s A';   // dd/MM/yyyy hh:mm:ss tt, as the server reads the dates
var DateFormat = 'd/m/Y';               // dd/MM/yyyy, the search dates
var LookupUrl = '../Lookup.ashx';       // the hospital system's lookup service
var ActiveTab = 0;                      // the open tab, kept across partial postbacks

// Employee fields: the name (an EmpList field, or filled from the Emp Id), the Emp Id (alias), the
// employee code, the designation and its code. '' where the page has no such field, and for the
// codes of the reporter and the HOD (txtReportedByCode, txtHodCode): they hold the user codes that
// the server fills, not employee codes.
var EmployeeFields = [
    ['txtIncEmploye', 'txtIncEmployeid', 'txtIncEmployeCode', 'txtIncEmployeDsg', 'hdnIncEmployeDsg'],
    ['txtReportedBy', 'txtReportedByid', '', 'txtReportedByDsg', 'hdnReportedByDsg'],
    ['txtHod', 'txtHodid', '', 'txtHodDsg', 'hdnHodDsg'],
    ['txtReceivedBy', 'txtReceivedByid', 'txtReceivedByCode', 'txtReceivedByDsg', ''],
    ['txtVerifyQM', 'txtVerifyQMid', 'txtVerifyQMCode', 'txtVerifyQMDsg', 'hdnVerifyQMDsg'],
    ['txtFtrRcaMembers', 'txtFtrRcaMembersid', '', 'txtFtrRcaMembersDsg', '']
];

// Calls a page method of this page; done gets the answer (d), failed (if any) runs on an error.
function PageMethod(name, data, done, failed) {
    $.ajax({
        type: 'POST',
        url: window.location.pathname + '/' + name,
        data: JSON.stringify(data),
        contentType: 'application/json; charset=utf-8',
        dataType: 'json',
        success: function (answer) { done(answer.d); },
        error: function () {
            if (failed) failed();
            ShowError('Error', 'The request to the server failed, try again');
        }
    });
}

// Shows a message at the top of the page for a few seconds. kind: Info, Warning or Error.
function ShowError(kind, text) {
    var box = $('#divMessage');
    if (box.length === 0) {
        box = $('<div id="divMessage"></div>').css({ position: 'fixed', top: 0, left: '25%', width: '50%', 'z-index': 10000 }).appendTo('body');
    }
    clearTimeout(box.data('timer'));
    box.stop(true, true).attr('class', /^(Info|Warning|Error)$/.test(kind) ? kind : 'Info').text(text).show();
    box.data('timer', setTimeout(function () { box.fadeOut(600); }, 4000));
}

// The picker's own parser reads "09:29:42 PM" as 20:29, so the page's date and time are read here.
if (window.DateFormatter && $.datetimepicker) {
    var PickerDates = new DateFormatter();
    $.datetimepicker.setDateFormatter({
        formatDate: function (date, format) { return PickerDates.formatDate(date, format); },
        parseDate: function (text, format) {
            var m = /^(\d{1,2})\/(\d{1,2})\/(\d{4}) (\d{1,2}):(\d{2}):(\d{2}) (AM|PM)$/i.exec($.trim(text));
            if (format !== DateTimeFormat || !m) return PickerDates.parseDate(text, format);
            return new Date(+m[3], m[2] - 1, +m[1], m[4] % 12 + (m[7].toUpperCase() === 'PM' ? 12 : 0), +m[5], +m[6]);
        }
    });
}

// Date and time pickers on the date fields, and date pickers on the search dates.
function DrawDatePicker() {
    $('.PickDate, .PickDueDate').datetimepicker({ format: DateTimeFormat, step: 15 });
    $('#txtFrmdate, #txttoDate').datetimepicker({ format: DateFormat, timepicker: false });
}

// The codes of the chosen incident types: those of the rows of the list.
function SelectedTypes() {
    return $('#tblChargeList input[name$="$hdnTypeCode"]').map(function () { return this.value; }).get().join(',');
}

// Fills the incident categories (once for each new page content) and opens the category that
// was open before the postback.
function LoadIncidentType() {
    var box = $('#divIncidentTypes');
    if (box.length === 0 || box.attr('data-loaded')) return;
    box.attr('data-loaded', 'Y');
    PageMethod('LoadIncidentType', { paramData: { SelLst: SelectedTypes()} }, function (html) {
        box.html(html);
        var button = $(document.getElementById($('#hdnActiveBtn').val() || 'none'));
        if (button.length === 0) button = box.find('.btnIncType').filter(function () { return $(this).attr('data-slno') === $('#hdnActiveIncType').val(); });
        if (button.length) ShowIncidents(button);
    });
}

// Lists the incident types of the category of this button, to tick one for the Add button.
function ShowIncidents(button) {
    var code = button.attr('data-slno'), name = button.attr('data-text');
    $('#hdnActiveIncType').val(code);
    $('#hdnActiveBtn').val(button.attr('id'));
    PageMethod('LoadIncident', { paramData: { IncType: code, SelLst: SelectedTypes()} }, function (html) {
        $('#divIncidents').attr({ 'data-slno': code, 'data-text': name }).empty()
            .append($('<div class="CapStyle"></div>').text(name)).append(html);
    });
}

// Tabs and the lookup lists on the new page content, and the page sized to the window.
function Setwindow() {
    if (!$('#divTabs').hasClass('ui-tabs')) {
        $('#divTabs').tabs({ active: ActiveTab, activate: function (e, ui) { ActiveTab = ui.newTab.index(); } });
    }
    $('.EmpList').not('.ui-autocomplete-input').each(function () { EmployeeList($(this)); });
    $('.LocationList').not('.ui-autocomplete-input').each(function () { LocationList($(this)); });
    setHeight();
}

function setHeight() {
    $('#divIncidentMain').css('min-height', $(window).height() - 30);
    scrolltbl();
}

// The search list scrolls inside the search popup.
function scrolltbl() {
    $('#DivPatLst').css({ 'max-height': Math.max(150, $(window).height() - 260), 'overflow-y': 'auto' });
}

// Hides the HOD and analysis tabs where the report's stage does not allow them.
function HideTabs() {
    if (CallFrom === '') {
        $('#liAnalysis, #liRootCause').css('display', 'none');
    } else if (Status === 'E') {
        $('#liRootCause').css('display', 'none');
    }
}

// Empties the search fields.
function Clrscr() {
    $('#txtFrmdate, #txttoDate, #txtIncNo').val('');
}

// The deviation text is for a Yes only.
function selectValue() {
    $('#txtDeviation').prop('disabled', $('#rbtnlIsDeviation input:checked').val() !== 'Y');
    return true;
}

// Opens the upload popup.
function AttachImageFiles(button) {
    $('#spfile').text('');
    $('#FupFname').val('');
    $('#divOverlayAdvice').show();
    $('#divAttachFile').show();
}

// Shows the next report number on a new report.
function ShowIncidentNo() {
    if ($('#hdnIncdSlno').length && $('#hdnIncdSlno').val() === '') {
        PageMethod('GetIncidNo', { paramData: {} }, function (no) { $('#txtIncdNo').val(no); });
    }
}

// Fills the fields of one row of EmployeeFields from emp {name, alias, code, designation,
// designationCode}; null empties them. prefix: the repeater's part of the names ("rptRca$ctl03$").
function SetEmployee(prefix, fields, emp) {
    var values = emp ? [emp.name, emp.alias, emp.code, emp.designation, emp.designationCode] : ['', '', '', '', ''];
    $.each(fields, function (i, name) { if (name) $('[name="' + prefix + name + '"]').val(values[i]); });
}

// The row of EmployeeFields whose field of this column is the input, found by its name.
function FieldsOf(input, column) {
    var name = input.attr('name') || '', found = null;
    $.each(EmployeeFields, function (i, fields) {
        if (fields[column] && (name === fields[column] || name.slice(-fields[column].length - 1) === '$' + fields[column])) found = fields;
    });
    return found;
}

function PrefixOf(input, fields) {
    return input.attr('name').slice(0, -fields[0].length);
}

// An EmpList field picks an employee from the lookup service and fills the fields beside it.
function EmployeeList(input) {
    var fields = FieldsOf(input, 0);
    if (!fields) return;
    var prefix = PrefixOf(input, fields);
    input.autocomplete({
        minLength: 2,
        source: function (request, response) {
            $.getJSON(LookupUrl, { list: 'employees', term: request.term }, function (rows) {
                response($.map(rows, function (emp) {
                    return { label: emp.name + ' (' + emp.alias + ') ' + emp.designation, value: emp.name, emp: emp };
                }));
            }).fail(function () { response([]); });
        },
        select: function (e, ui) { SetEmployee(prefix, fields, ui.item.emp); }
    });
}

// A LocationList field picks a location and keeps its code in hdn + the field's id.
function LocationList(input) {
    var code = $('#hdn' + input.attr('id'));
    input.autocomplete({
        minLength: 1,
        source: function (request, response) {
            $.getJSON(LookupUrl, { list: 'locations', term: request.term }, function (rows) {
                response($.map(rows, function (loc) { return { label: loc.name, value: loc.name, code: loc.code }; }));
            }).fail(function () { response([]); });
        },
        select: function (e, ui) { code.val(ui.item.code); }
    });
}

// Sends the chosen image to the server, then lists the attachments again (btnUpload).
function UploadImage() {
    var file = $('#FupFname')[0].files[0];
    var ext = file ? file.name.split('.').pop().toLowerCase() : '';
    var allowed = $.map(sAllowedTypes.split(','), function (t) { return $.trim(t).toLowerCase(); });
    var maxKB = parseInt($('#hdnMaxFileSize').val(), 10);
    if (!file) { $('#spfile').text('Choose a file'); return; }
    if ($.inArray(ext, allowed) < 0) { $('#spfile').text('Only ' + allowed.join(', ') + ' files can be attached'); return; }
    // The request carries the file in base64, a third larger, and may be at most maxKB.
    if (maxKB && Math.ceil(file.size / 3) * 4 > maxKB * 1024) { $('#spfile').text('The file is too large: at most ' + Math.floor(maxKB * 3 / 4) + ' KB'); return; }
    if ($('#hdnIncdSlno').val() === '') { $('#spfile').text('Save the incident report before attaching files'); return; }
    var reader = new FileReader();
    reader.onload = function () {
        $('#Uploading').show();
        var data = { data: reader.result.split(',')[1], ext: ext, incidentno: $('#hdnIncdSlno').val() };
        PageMethod('UploadImage', data, function (answer) {
            $('#Uploading').hide();
            if (answer && answer.Flag === 'Success') {
                $('#divAttachFile, #divOverlayAdvice').hide();
                $('#btnUpload').click();
            } else {
                $('#spfile').text('The image could not be saved');
            }
        }, function () {
            $('#Uploading').hide();
            $('#spfile').text('The image could not be saved');
        });
    };
    reader.readAsDataURL(file);
}

// Set up again after the page content changes: on load and after each partial postback.
function PageContent() {
    DrawDatePicker();
    LoadIncidentType();
    Setwindow();
    HideTabs();
    if ($('#divTabs > ul > li').eq(ActiveTab).css('display') === 'none') $('#divTabs').tabs('option', 'active', 0);
    selectValue();
    $('#txtQAOthers').prop('disabled', !$('#chkQAOthers').prop('checked'));
    $('#txtPersonDetl').prop('disabled', !$('#chkIncdOther').prop('checked'));
    ShowIncidentNo();
}

$(document).ready(function () {
    PageContent();
    if (window.Sys && Sys.WebForms) {
        var requests = Sys.WebForms.PageRequestManager.getInstance();
        requests.add_pageLoading(function () {
            $('#UpdatePanel1').find('.PickDate, .PickDueDate, #txtFrmdate, #txttoDate').datetimepicker('destroy');
            $('#UpdatePanel1').find('.ui-autocomplete-input').autocomplete('destroy');
        });
        requests.add_endRequest(PageContent);
    }
    $(window).resize(setHeight);
});

// Enter in a text field would submit the form through its first image button (a grid's add or
// delete), so it does not; the lookups run when the field is left.
$(document).on('keydown', 'input[type=text]', function (e) {
    if (e.which === 13) return false;
});

$(document).on('click', '.btnIncType', function () {
    ShowIncidents($(this));
});

// Ticking a type makes it the one the Add button (btnIncidentType) adds.
$(document).on('change', '#divIncidents input[type=checkbox]', function () {
    var box = $(this), list = $('#divIncidents');
    if (box.prop('checked')) {
        $('#txtIncidentCategory').val(list.attr('data-text'));
        $('#hdnCategoryCode').val(list.attr('data-slno'));
        $('#txtIncidentType').val(box.attr('data-text'));
        $('#hdnTypeCode').val(box.attr('data-slno'));
    } else if ($('#hdnTypeCode').val() === box.attr('data-slno')) {
        $('#txtIncidentCategory, #hdnCategoryCode, #txtIncidentType, #hdnTypeCode').val('');
    }
});

// Patient number: the patient's name beside it.
$(document).on('change', '#txtPatNo', function () {
    var no = $.trim(this.value);
    if (no === '') { $('#txtPtname').val(''); return; }
    PageMethod('IncidPerDetails', { paramData: { PtNo: no, EmCode: ''} }, function (d) {
        if (d.RowStatus === 'Y') {
            $('#txtPatNo').val(d.Code);
            $('#txtPtname').val(d.Name);
        } else {
            $('#txtPtname').val('');
            ShowError('Warning', 'No patient with number ' + no);
        }
    });
});

// Emp Id: the employee's name, code and designation beside it.
$(document).on('change', '#txtIncEmployeid, #txtReportedByid, #txtHodid, #txtReceivedByid', function () {
    var input = $(this), fields = FieldsOf(input, 1), alias = $.trim(this.value);
    if (alias === '') { SetEmployee('', fields, null); return; }
    PageMethod('IncidPerDetails', { paramData: { PtNo: '', EmCode: alias} }, function (d) {
        if (d.RowStatus === 'Y') {
            SetEmployee('', fields, { name: d.Name, alias: d.Alias, code: d.Code, designation: d.DSC_DESC, designationCode: d.DS_CODE });
        } else {
            SetEmployee('', fields, null);
            input.val(alias);
            ShowError('Warning', 'No employee with Emp Id ' + alias);
        }
    });
});

// Typing a name or a location drops the code chosen before, until one is picked from the list.
$(document).on('input', '.EmpList', function () {
    var fields = FieldsOf($(this), 0);
    if (fields) SetEmployee(PrefixOf($(this), fields), [''].concat(fields.slice(1)), null);
});
$(document).on('input', '.LocationList', function () {
    $('#hdn' + this.id).val('');
});

$(document).on('change', '#chkQAOthers', function () {
    $('#txtQAOthers').prop('disabled', !this.checked);
});
$(document).on('change', '#chkIncdOther', function () {
    $('#txtPersonDetl').prop('disabled', !this.checked);
});

$(document).on('click', '#btClearSearch', Clrscr);

$(document).on('click', '#btnCloseSearch', function () {
    $('#divIncidentSearch, #divOverlayAdvice').hide();
});

// A row of the search list opens that report.
$(document).on('click', '#tblPendingList tr.RwData', function () {
    $('#hidIncNo').val($(this).find('input[name$="$hidIncidentSlnoNo"]').val());
    $('#btnhidEdit').click();
});

// The clear button of a grid's entry row empties that row; the server ignores its postback.
$(document).on('click', 'input[name$="$imgclear"]', function () {
    var row = $(this).closest('tr');
    row.find('input[type=text], input[type=hidden]').val('');
    row.find('input[type=checkbox]').prop('checked', false);
    return false;
});

$(document).on('click', '#btnClose', function () {
    window.close();
    if (!window.closed) history.back();
});

$(document).on('click', '#btnPreview', function () {
    window.print();
});

$(document).on('click', '#btnIncdsave', UploadImage);

$(document).on('click', '#btnCloseAttach', function () {
    $('#divAttachFile, #divOverlayAdvice').hide();
});

// An attachment's delete link removes the image, then lists the attachments again.
$(document).on('click', '.lnkDeleteImage', function () {
    var name = $(this).closest('tr').find('input[name$="$hidFilename"]').val();
    if (!confirm('Delete the image ' + name + '?')) return false;
    PageMethod('DeleteImage', { imageName: name, incidentno: $('#hdnIncdSlno').val() }, function (answer) {
        if (answer === 'Success') {
            $('#btnUpload').click();
        } else {
            ShowError('Error', 'The image could not be deleted');
        }
    });
    return false;
});
