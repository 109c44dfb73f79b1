// Functions the device web pages call. The server answers on polldevice.php, updatesource.php,
// updatedest.php, updateadvdsource.php (GET) and updatesource.php, updatedest.php,
// setdevicestate.php (POST).

// Device info table and power switch, every second.
function polldevice() {
    $.get('/polldevice.php', function (data) {
        var d = JSON.parse(data).device;
        $('#dns').text(d.dns);
        $('#ip').text(d.ip);
        $('#devicetype').text(d.devicetype);
        $('#nsrc').text(d.nsrc);
        $('#ndst').text(d.ndst);
        $('#ngpi').text(d.ngpi);
        $('#ngpo').text(d.ngpo);
        $('#devn').text(d.devn);
        $('#conn93').text(d.port93);
        $('#conn4010').text(d.port4010);
        // The switch follows the device without firing its change handler.
        var state = $('#devicestateinput').prop('checked', d.devicestate == 'Powered On');
        if (state.data('bs.toggle')) state.data('bs.toggle').update(true);
    }, 'text');
}

function postdevicestate(checked) {
    $.post('/setdevicestate.php', 'state=' + checked);
}

// Advertised sources for the picker (updateadvdsourcedata is on the page).
function getsourcedata() {
    $.get('/updateadvdsource.php', updateadvdsourcedata, 'text');
}

// The device's sources as a table (device.html).
function getSourceData() {
    $.get('/updatesource.php', function (data) {
        var s = data ? JSON.parse(data) : {};
        $('#sourcetable tr:gt(0)').remove();
        for (var key in s) {
            $('<tr>').append($('<td>').text(s[key].srcnum), $('<td>').text(s[key].psnm),
                $('<td>').text(s[key].rtpa), $('<td>').text(s[key].rtpe == '1' ? 'Enabled' : 'Disabled'),
                $('<td>').text(s[key].nchn == '2' ? 'Stereo' : 'Mono')).appendTo('#sourcetable');
        }
    }, 'text');
}

function addRow(tableId, srcnum, srcname) {
    $('#' + tableId).DataTable().row.add([srcname, srcnum]).draw();
}

// x is 'port93', 'port4010' or the destination whose Livewire number is to be picked.
function openModal(x) {
    if (x == 'port93' || x == 'port4010') {
        $.get('/polldevice.php', function (data) {
            var list = JSON.parse(data).device[x + 'connections'];
            alert(list.length ? list.join('\n') : 'No connections');
        }, 'text');
    } else {
        $('#modaldata').attr('data-id', x);
        $('#myModal').modal('show');
    }
}

// A source picked in the modal fills the destination's Livewire number.
function returnNum(n) {
    $('[name=addr_' + $('#modaldata').attr('data-id') + ']').val(n);
    $('#myModal').modal('hide');
}

// The form's fields in page order, as the server reads them.
function formJson(form) {
    var o = {};
    $.each($(form).serializeArray(), function (i, f) { o[f.name] = f.value; });
    return JSON.stringify(o);
}

function fillSources(data) {
    var s = data ? JSON.parse(data) : {};
    for (var key in s) {
        var n = s[key].srcnum;
        $('[name=psnm_' + n + ']').val(s[key].psnm);
        $('[name=rtpa_' + n + ']').val(s[key].rtpa);
        $('[name=rtpe_' + n + ']').val(s[key].rtpe);
        $('[name=rtpp_' + n + ']').val(s[key].rtpp);
        $('[name=nchn_' + n + ']').val(s[key].nchn == '2' ? '2' : '0');
    }
}

function fillDestinations(data) {
    var d = data ? JSON.parse(data) : {};
    for (var key in d) {
        var n = d[key].dstnum;
        $('[name=name_' + n + ']').val(d[key].name);
        $('[name=addr_' + n + ']').val(d[key].addr);
        $('[name=backfeed_' + n + ']').val(d[key].backfeed);
        $('[name=ougn_' + n + ']').val(d[key].ougn);
    }
}

function postsourcedata() {
    $.post('/updatesource.php', formJson('#srcform'), fillSources, 'text');
}

function refreshSourceData() {
    $.get('/updatesource.php', fillSources, 'text');
}

function postdstdata() {
    $.post('/updatedest.php', formJson('#dstform'), fillDestinations, 'text');
}

function refreshDstData() {
    $.get('/updatedest.php', fillDestinations, 'text');
}

// Reloads the advertised sources in the modal.
function refreshData() {
    $('#myTable').DataTable().clear().draw();
    dataloaded = false;
    getsourcedata();
}
