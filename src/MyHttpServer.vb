Option Compare Text

Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

''' <summary>
''' Serves one virtual device over HTTP. Each call receives the Device to describe. GET requests get
''' static assets from the application folder, HTML pages built from the device's fields and grids,
''' or JSON snapshots. POST requests first apply edits through get_device_config and then answer
''' with fresh JSON. The DataGridViews in the device's tab control are the source for every source
''' and destination table and JSON feed.
''' </summary>
Public Class MyHttpServer
    Inherits HttpServer

    ''' <summary>
    ''' Passes the address and port to the base server unchanged; this class adds no state of its
    ''' own.
    ''' </summary>
    Public Sub New(ByVal ipaddress As IPAddress, ByVal port As Integer)
        MyBase.New(ipaddress, port)


    End Sub

    ''' <summary>
    ''' Routes by URL. Equals is ordinal and case-sensitive even under Option Compare Text, and
    ''' query strings are not stripped. So "/device.html?x=1" or "/Device.html" falls through to the
    ''' final Else and gets the main page. The Contains routes match anywhere in the URL, query
    ''' included, so branch order decides which route wins when several could match.
    ''' </summary>
    Public Overrides Sub handleGETRequest(ByVal p As HttpProcessor, ver_device As Device)
        ' These locals are handed to the helpers still Nothing; each helper opens its own reader
        ' into its own parameter, so the locals stay Nothing. t is reused for the source grid and
        ' then the destination grid.
        Dim reader As System.IO.StreamReader = Nothing
        Dim reader_binary As System.IO.BinaryReader = Nothing
        Dim t As DataGridView = Nothing


        If (p.http_url.Equals("/amc/icon48x48.png")) Then

            Dim filestream As Stream = Nothing
            ' For devicetype "X" this gives "<app folder>\Devices\X\Icon\X.png", one icon per
            ' device type.
            Dim path As String = My.Application.Info.DirectoryPath & "\Devices\" & ver_device.devicetype & "\Icon\" & ver_device.devicetype & ".png"

            Dim filestreamMem As New System.IO.MemoryStream()


            ' If the device type has no icon file, a built-in resource image is encoded as PNG in
            ' memory, so this route always returns an image.
            If System.IO.File.Exists(path) Then
                ' Opens read-only with FileShare.Read, so other requests can read the same icon at
                ' the same time.
                filestream = System.IO.File.Open(My.Application.Info.DirectoryPath & "\Devices\" & ver_device.devicetype & "\Icon\" & ver_device.devicetype & ".png", System.IO.FileMode.Open, System.IO.FileAccess.Read, System.IO.FileShare.Read)
            Else

                Dim icon As System.IO.MemoryStream = New System.IO.MemoryStream
                Dim myBmp1 As Bitmap = get_utils.GetBitmap(My.Resources._64)
                myBmp1.Save(icon, System.Drawing.Imaging.ImageFormat.Png)
                ' Save leaves the position at the end of the stream; without the rewind, CopyTo
                ' would send zero bytes.
                icon.Position = 0
                filestream = icon

            End If
            Console.WriteLine("request:    {0}", p.http_url)

            ' The header goes through the text writer and is flushed before the PNG bytes are
            ' copied to the base stream. Reversing the order would put image bytes ahead of the
            ' status line.
            p.writeSuccess("image/png", "")
            p.outputStream.Flush()
            Try
                ' Copies to the underlying stream so the binary data bypasses the writer's text
                ' encoding.
                filestream.CopyTo(p.outputStream.BaseStream)
                p.outputStream.BaseStream.Flush()
            Finally
                ' Closes the file or memory stream even when the copy fails, for example when the
                ' client disconnects mid-transfer.
                filestream.Close()
            End Try


        ElseIf (p.http_url.Equals("/cgi-bin/cgi_sys")) Then

            ' Minimal system page. The DNS name is HTML-encoded in both the title and the input
            ' value, so markup characters in the name cannot break the page.
            Console.WriteLine("request:  {0}", p.http_url)
            p.writeSuccess("text/html", "")
            p.outputStream.WriteLine("<html><head><TITLE>" & WebUtility.HtmlEncode(ver_device.dns) & "</TITLE>")
            p.outputStream.WriteLine("<META content='text/html; charset=windows-1252' http-equiv=Content-Type>")
            p.outputStream.WriteLine("<TR><TD>Host name:</TD><TD><INPUT name=TERM_NAME size=18 maxlength=12 value='" & WebUtility.HtmlEncode(ver_device.dns) & " (Virtual Device)'>(1-12 characters: letters, numbers, hyphen)<BR></TD></TR>")
            p.outputStream.WriteLine("</head></html>")

        ElseIf p.http_url.Contains("/polldevice.php") Then

            ' Polled by the page script every 1000 ms. It returns the indented device JSON,
            ' although the content type is text/html.
            p.writeSuccess("text/html", "")
            p.outputStream.WriteLine(buildJsonArray_devicecfg(ver_device))


        ElseIf p.http_url.Equals("/bin/www/css/bootstrap.min.css") Then

            ' Pattern for every static asset below: write the success header with the asset's MIME
            ' type, then stream the file. The URL-to-file mapping is fixed, so only the listed
            ' files can be reached.
            p.writeSuccess("text/css", "")
            sendHttpFile(reader, My.Application.Info.DirectoryPath & "\bin\www\css\bootstrap.min.css", p)
        ElseIf p.http_url.Equals("/bin/www/js/jquery.min.js") Then

            p.writeSuccess("application/javascript", "")
            sendHttpFile(reader, My.Application.Info.DirectoryPath & "\bin\www\js\jquery.min.js", p)
        ElseIf p.http_url.Equals("/bin/www/js/vdm.js") Then

            p.writeSuccess("application/javascript", "")
            sendHttpFile(reader, My.Application.Info.DirectoryPath & "\bin\www\js\vdm.js", p)

        ElseIf p.http_url.Equals("/bin/www/js/bootstrap.min.js") Then

            p.writeSuccess("application/javascript", "")
            sendHttpFile(reader, My.Application.Info.DirectoryPath & "\bin\www\js\bootstrap.min.js", p)
        ElseIf p.http_url.Equals("/bin/www/js/bootstrap-toggle.min.js") Then

            p.writeSuccess("application/javascript", "")
            sendHttpFile(reader, My.Application.Info.DirectoryPath & "\bin\www\js\bootstrap-toggle.min.js", p)
        ElseIf p.http_url.Equals("/bin/www/js/dataTables.scroller.min.js") Then

            p.writeSuccess("application/javascript", "")
            sendHttpFile(reader, My.Application.Info.DirectoryPath & "\bin\www\js\dataTables.scroller.min.js", p)

        ElseIf p.http_url.Equals("/bin/www/js/jquery.dataTables.min.js") Then

            p.writeSuccess("application/javascript", "")
            sendHttpFile(reader, My.Application.Info.DirectoryPath & "\bin\www\js\jquery.dataTables.min.js", p)

        ElseIf p.http_url.Equals("/bin/www/css/jquery.dataTables.min.css") Then

            p.writeSuccess("text/css", "")
            sendHttpFile(reader, My.Application.Info.DirectoryPath & "\bin\www\css\jquery.dataTables.min.css", p)
        ElseIf p.http_url.Equals("/bin/www/css/scroller.dataTables.min.css") Then

            p.writeSuccess("text/css", "")
            sendHttpFile(reader, My.Application.Info.DirectoryPath & "\bin\www\css\scroller.dataTables.min.css", p)
        ElseIf p.http_url.Equals("/bin/www/css/bootstrap-toggle.min.css") Then

            p.writeSuccess("text/css", "")
            sendHttpFile(reader, My.Application.Info.DirectoryPath & "\bin\www\css\bootstrap-toggle.min.css", p)
        ElseIf p.http_url.Equals("/bin/www/css/font-awesome.css") Then

            p.writeSuccess("text/css", "")
            sendHttpFile(reader, My.Application.Info.DirectoryPath & "\bin\www\css\font-awesome.css", p)

        ElseIf p.http_url.Equals("/bin/www/css/font-awesome.min.css") Then

            p.writeSuccess("text/css", "")
            sendHttpFile(reader, My.Application.Info.DirectoryPath & "\bin\www\css\font-awesome.min.css", p)

        ElseIf p.http_url.Equals("/bin/www/fonts/fontawesome-webfont.ttf?v=4.7.0") Then

            ' Font URLs must include the exact version query string, because Equals compares the
            ' whole URL. These files go through sendBinaryFile so their bytes are not re-encoded
            ' as text lines.
            p.writeSuccess("font/ttf", "")
            sendBinaryFile(reader_binary, My.Application.Info.DirectoryPath & "\bin\www\fonts\fontawesome-webfont.ttf", p)

        ElseIf p.http_url.Equals("/bin/www/fonts/fontawesome-webfont.woff?v=4.7.0") Then

            p.writeSuccess("font/woff", "")
            sendBinaryFile(reader_binary, My.Application.Info.DirectoryPath & "\bin\www\fonts\fontawesome-webfont.woff", p)

        ElseIf p.http_url.Equals("/bin/www/fonts/fontawesome-webfont.woff2?v=4.7.0") Then

            p.writeSuccess("font/woff2", "")
            sendBinaryFile(reader_binary, My.Application.Info.DirectoryPath & "\bin\www\fonts\fontawesome-webfont.woff2", p)

        ElseIf p.http_url.Equals("/srcpopup.html") Then

            ' Popup page served as-is from the www folder.
            p.writeSuccess("text/html", "")
            sendHttpFile(reader, My.Application.Info.DirectoryPath & "\bin\www\srcpopup.html", p)

        ElseIf p.http_url.Contains("/updatesource.php") Then
            ' A GET here returns the current source grid as JSON without changing it. A POST to
            ' the same path applies edits first (see handlePOSTRequest).
            p.writeSuccess("text/html", "")
            p.outputStream.WriteLine(buildJsonArray_devicesrc(ver_device))

        ElseIf p.http_url.Contains("/updateadvdsource.php") Then
            ' Returns the sources advertised for this device, keyed "0", "1", and so on, built by
            ' buildJsonArray_deviceadvdsrc.
            p.writeSuccess("text/html", "")
            p.outputStream.WriteLine(buildJsonArray_deviceadvdsrc(ver_device))

        ElseIf p.http_url.Contains("/updatedest.php") Then
            ' A GET returns the destination grid as JSON; a POST to this path updates it first.
            p.writeSuccess("text/html", "")
            p.outputStream.WriteLine(buildJsonArray_devicedst(ver_device))

        ElseIf p.http_url.Equals("/device.html") Then
            ' sendDeviceHeader writes the success header and leaves <body> open. The file supplies
            ' the body content, and the closing tags are appended here.
            sendDeviceHeader(p, ver_device)
            sendHttpFile(reader, My.Application.Info.DirectoryPath & "\bin\www\device.html", p)
            p.outputStream.WriteLine("</body></html>")

        ElseIf p.http_url.Equals("/2.0") Then
            ' Serves new.html unchanged, with no device data inserted.
            p.writeSuccess("text/html", "")
            sendHttpFile(reader, My.Application.Info.DirectoryPath & "\bin\www\new.html", p)

        Else
            ' Fallback: every URL not matched above, including unknown paths, gets the full main
            ' page built below.
            Console.WriteLine("request:   {0}", p.http_url)
            p.writeSuccess("text/html", "")
            p.outputStream.WriteLine("<html lang=""en""><head><TITLE>" & WebUtility.HtmlEncode(ver_device.dns) & "</TITLE>")
            p.outputStream.WriteLine("<meta charset=""utf-8"">")
            ' Double quotes are removed from devn because it sits inside a single-quoted id
            ' attribute; devn `"Studio 1"` becomes id='Studio 1'. The block is wrapped in an HTML
            ' comment, so browsers render none of it. It points to the cgi_sys and icon routes
            ' handled above.
            p.outputStream.WriteLine("<!--AMC><axiaDeviceManagementPattern id='" & ver_device.devn.Replace("""", "") & "'>")
            p.outputStream.WriteLine("<systemPageURL>/cgi-bin/cgi_sys</systemPageURL>")
            p.outputStream.WriteLine("<icon>/amc/icon48x48.png</icon>")
            p.outputStream.WriteLine("<amcConfigurationManager>AMC1.0:script?amc/Configuration.vb</amcConfigurationManager>")
            p.outputStream.WriteLine("<amcFirmwareManager>AMC1.0:script?amc/Firmware.vb</amcFirmwareManager>")
            p.outputStream.WriteLine("</axiaDeviceManagementPattern><!AMC-->")
            ' Shared head and inline script. The script calls polldevice every 1000 ms and posts
            ' the toggle state when the device-state checkbox changes. It turns #myTable into a
            ' DataTable and calls getsourcedata each time the modal opens. On a row click it
            ' passes cell index 1 of that row to returnNum. updateadvdsourcedata adds rows only
            ' once per page load, because of the dataloaded flag.
            p.outputStream.WriteLine("<link href=""bin/www/css/bootstrap.min.css"" type=""text/css"" rel=""stylesheet"" >
                                        <link href=""bin/www/css/bootstrap-toggle.min.css"" type=""text/css"" rel=""stylesheet"" >
                                        <link href=""bin/www/css/font-awesome.css"" type=""text/css"" rel=""stylesheet"" >
                                        <script src=""bin/www/js/jquery.min.js""></script>
                                        <script src=""bin/www/js/bootstrap.min.js""></script>
                                        <script src=""bin/www/js/bootstrap-toggle.min.js""></script>
                                        <script src=""bin/www/js/vdm.js""></script>
                                        <script src=""/bin/www/js/jquery.dataTables.min.js""></script>
										<link href=""/bin/www/css/jquery.dataTables.min.css"" type=""text/css"" rel=""stylesheet"">
</head>
<style>
.panel-title > a:before {
    float: right !important;
    font-family: FontAwesome;
    content:""\f056"";
    padding-right: 5px;
}
.panel-title > a.collapsed:before {
    float: right !important;
    content:""\f055"";
}
.panel-title > a:hover, 
.panel-title > a:active, 
.panel-title > a:focus  {
    text-decoration:none;
}
</style>
<script>
var dataloaded = false;



function updateadvdsourcedata(data){
if (dataloaded == false){

var jsonData = JSON.parse(data);
			for (var key in jsonData) {
						addRow('myTable',  jsonData[key].srcnum, jsonData[key].srcname)

}
dataloaded = true;
}}
window.onload= function()
{
setInterval(""polldevice()"", 1000);
				
	                                     }
$(function() {
    $('#devicestateinput').change(function() {
        postdevicestate($(this).prop('checked'));
 
    })
  })
$(document).ready(function(){

  $('#myTable').dataTable( {scrollY: 200,
        scroller:       true,
	paging: false,
	processing: true,
	 buttons: [
        {
            extend: 'collection',
            text: 'Flag',
            buttons: [
                { text: 'High priority' }
               
            ],
            fade: true
        }
    ]});
    
        $(""#myModal"").on('show.bs.modal', function () {
		getsourcedata();
          
    });
	
	
	$(""#myModal"").on('hide.bs.modal', function () {
		
           var table = $('#myTable').DataTable();
		
    });
	
	
	
 
$('#myTable tbody').on( 'click', 'tr', function () {
 var table = $('#myTable').DataTable();
    returnNum( table.row( this ).data()[1] );
} );
	
});
</script>
<body>
<div class=""container"">
<div class=""span12"" style=""width: 100%"">
<div class=""row"">")
            ' The icon URL is absolute, built from the device IP, so the browser fetches it from
            ' that address. Most cell ids (dns, ip, devicetype, nsrc, ndst, ngpi, ngpo, devn)
            ' match property names in the buildJsonArray_devicecfg JSON. Connection counts and the
            ' advd values are captured at render time.
            p.outputStream.WriteLine("<table  class=""table table-bordered"" id=""deviceinfotable""><tr><td><img src = 'http://" & ver_device.ip & "/amc/icon48x48.png'></img></td><td><b>Virtual Device</b></td></tr>
 
  <tr id=""dnsrow"">
    <td><b>DNS</b></td>
    <td id=""dns"">" & WebUtility.HtmlEncode(ver_device.dns) & "</td>
    </tr>
  <tr>
    <td>IP</td>
    <td id=""ip"">" & ver_device.ip & "</td>
     </tr>
  <tr>
    <td>Device Type</td>
    <td id=""devicetype"">" & WebUtility.HtmlEncode(ver_device.devicetype) & "</td>
     </tr>
    <tr id=""devicerow"">
    <td>Device State</td>
    <td id=""devicestate""><input id=""devicestateinput"" type=""checkbox"" checked data-toggle=""toggledevicestate""></td>
     </tr>
<tr>
    <td>NSRC</td>
    <td id=""nsrc"">" & ver_device.nsrc & "</td>
     </tr>
<tr>
    <td>NDST</td>
    <td id=""ndst"">" & ver_device.ndst & "</td>
     </tr>
<tr>
    <td>NGPI</td>
    <td id=""ngpi"">" & ver_device.ngpi & "</td>
     </tr>
<tr>
    <td>NGPO</td>
    <td id=""ngpo"">" & ver_device.ngpo & "</td>
     </tr>
<tr>
    <td>DEVN</td>
    <td id=""devn"">" & WebUtility.HtmlEncode(ver_device.devn) & "</td>
     </tr>
<tr>
    <td>Port 93 Connections</td>
    <td><span id=""conn93"">" & ver_device.connections.Count.ToString & "</span><span><a class=""btn btn-default"" href=""#"" onclick=""openModal('port93')"">
  <i class="" fa fa-search fa-lg""></i></a></span></td>
     </tr>
<tr>
    <td>Port 4010 Connections</td>
    <td><span id=""conn4010"">" & ver_device.connections4010.Count.ToString & "</span><span><a class=""btn btn-default"" href=""#"" onclick=""openModal('port4010')"">
  <i class="" fa fa-search fa-lg""></i></a></span></td>
     </tr>
    <tr>
    <td>Found Devices</td>
    <td id=""advd_devices"">" & ver_device.advdterm.ToString & "</td>
     </tr>
    <tr>
    <td>Found Source</td>
    <td id=""advd_sources"">" & ver_device.advdsrc.ToString & "</td>
     </tr>
</table><p><p>")

            ' Opens the wrappers that the block at the end of this method closes.
            p.outputStream.WriteLine("<div class=""control-group"" style=""display: inline;"" >
<div class=""controls"">")

            ' The Sources panel starts collapsed (class collapse); the header link toggles it by
            ' the #collapsesrc id.
            p.outputStream.WriteLine("<div class=""panel-group"">
  <div class=""panel panel-Default"">
    <div class=""panel-heading"">
      <h4 class=""panel-title""><a data-toggle=""collapse"" href=""#collapsesrc"" >Sources</a></h4>
    </div>
    <div id=""collapsesrc"" class=""panel-collapse collapse"">
<form class=""form-inline"" id=""srcform"">
<table class=""table table-bordered"" id='sourcetable'>
 
  <tr>
    <td><b>Src Num</b></td>
    <td><b>Name</b></td>
    <td><b>Livewire Number</b></td>
    <td><b>Enabled</b></td>
    <td><b>Stream Type</b></td>
    <td><b>Audio Mode</b></td>

 </tr>")

            ' Precondition: the tab control has a child named "sources" whose first child's first
            ' child is the grid. Otherwise TryCast yields Nothing and the loop below throws
            ' partway through the response.
            t = TryCast(ver_device.tabcontrol.Controls("sources").Controls(0).Controls(0), DataGridView)

            ' One HTML row per grid row. Each input name is a prefix plus the source number, e.g.
            ' psnm_3, rtpa_3, rtpe_3, rtpp_3, nchn_3. updatesources reads posted fields in groups
            ' of five in this psnm, rtpa, rtpe, rtpp, nchn order.
            For Each r As DataGridViewRow In t.Rows

                p.outputStream.WriteLine("<tr>")
                ' Column 0 is the source number. It is written unencoded here and in every field
                ' name below.
                p.outputStream.WriteLine("<td>" & r.Cells(0).Value & "</td>")
                ' Column 1 (name) is HTML-encoded inside a double-quoted value. Convert.ToString
                ' turns an empty cell into an empty string.
                p.outputStream.WriteLine("<td><input name=psnm_" & r.Cells(0).Value & " type=text style=""margin-bottom: 0px; height: 30px;"" value=""" & WebUtility.HtmlEncode(Convert.ToString(r.Cells(1).Value)) & """></td>")

                ' Column 3 goes into the rtpa_ field.
                p.outputStream.WriteLine("<td><input name=rtpa_" & r.Cells(0).Value & " type=text style=""margin-bottom: 0px; height: 30px;"" value=""" & WebUtility.HtmlEncode(Convert.ToString(r.Cells(3).Value)) & """></td>")
                ' Column 2 is converted by get_utils.get_enabled_value. Whichever option value
                ' equals the result, ignoring case, gets the selected attribute.
                p.outputStream.WriteLine("<td>
                <select name=""rtpe_" & r.Cells(0).Value & """>
                <option " & optionSelected(get_utils.get_enabled_value(r.Cells(2).Value), "1") & " value=1>Enabled</option>
                <option " & optionSelected(get_utils.get_enabled_value(r.Cells(2).Value), "0") & " value=0>Disabled</option>
                </select></td>")
                ' Column 5 is converted by get_streamtype_value and matched against the option
                ' strings "12" and "240".
                p.outputStream.WriteLine("<td>
                <select name=""rtpp_" & r.Cells(0).Value & """>
                <option " & optionSelected(get_utils.get_streamtype_value(r.Cells(5).Value), "12") & " value=12>Live</option>
                <option " & optionSelected(get_utils.get_streamtype_value(r.Cells(5).Value), "240") & " value=240>Standard</option>
                </select></td>")

                ' Column 4 is converted by get_channelcount_value and compared with "2" and "1" to
                ' choose the selected option.
                p.outputStream.WriteLine("<td>
                <select name=""nchn_" & r.Cells(0).Value & """>
                <option " & optionSelected(get_utils.get_channelcount_value(r.Cells(4).Value), "2") & " value=2>Stereo</option>
                <option " & optionSelected(get_utils.get_channelcount_value(r.Cells(4).Value), "1") & " value=0>Mono</option>
                </select></td>")

                p.outputStream.WriteLine("</tr>")

            Next
            ' Closes the Sources form. Its buttons call postsourcedata and refreshSourceData.
            p.outputStream.WriteLine("</table>
<button type=button class=""btn btn-primary btn-success"" onclick=""postsourcedata()"">Submit Changes</button>
<button type=button class=""btn btn-primary btn-default"" onclick=""refreshSourceData()"">Refresh</button>
</form>
</div>
</div>
</div>")



            ' The Destinations panel follows the same collapsed pattern, keyed by #collapsedst.
            p.outputStream.WriteLine("<div class=""panel-group"">
  <div class=""panel panel-Default"">
    <div class=""panel-heading"">
      <h4 class=""panel-title""><a data-toggle=""collapse"" href=""#collapsedst"" >Destinations</a></h4>
    </div>
    <div id=""collapsedst"" class=""panel-collapse collapse"">
<form class=""form-inline"" id=""dstform"">
<table class=""table table-bordered"" id='destinationtable'>
 
  <tr>
    <td><b>Dst Num</b></td>
    <td><b>Name</b></td>
    <td><b>Livewire Number</b></td>
    <td><b>Type</b></td>
    <td><b>Gain</b></td>
   

 </tr>")

            ' Same layout precondition as the sources grid, using the child named "destinations".
            t = TryCast(ver_device.tabcontrol.Controls("destinations").Controls(0).Controls(0), DataGridView)

            ' Each row emits name_, addr_, backfeed_ and ougn_ fields in that order.
            ' updatedestinations reads posted fields in groups of four in this order.
            For Each r As DataGridViewRow In t.Rows

                p.outputStream.WriteLine("<tr>")
                p.outputStream.WriteLine("<td>" & r.Cells(0).Value & "</td>")
                p.outputStream.WriteLine("<td><input name=name_" & r.Cells(0).Value & " type=text style=""margin-bottom: 0px; height: 30px;"" value=""" & WebUtility.HtmlEncode(Convert.ToString(r.Cells(1).Value)) & """></td>")

                ' Column 2 (address) is encoded into the field. The book button passes the
                ' destination number to openModal.
                p.outputStream.WriteLine("<td><input name=addr_" & r.Cells(0).Value & " type=text style=""margin-bottom: 0px; height: 30px;"" value=""" & WebUtility.HtmlEncode(Convert.ToString(r.Cells(2).Value)) & """><a class=""btn btn-default"" href=""#"" onclick=""openModal(" & r.Cells(0).Value & ")"">
  <i class="" fa fa-book fa-lg""></i></a></td>")
                ' The raw column 3 text is compared with "From Source" and "To Source" without
                ' conversion. The cell Object is implicitly converted to the String parameter of
                ' optionSelected.
                p.outputStream.WriteLine("<td>
                <select name=""backfeed_" & r.Cells(0).Value & """>
                <option " & optionSelected(r.Cells(3).Value, "From Source") & " value='From Source'>From Source</option>
                <option " & optionSelected(r.Cells(3).Value, "To Source") & " value='To Source'>To Source</option>
                </select></td>")


                ' Column 4 fills the ougn_ field, HTML-encoded.
                p.outputStream.WriteLine("<td><input name=ougn_" & r.Cells(0).Value & " type=text style=""margin-bottom: 0px; height: 30px;"" value=""" & WebUtility.HtmlEncode(Convert.ToString(r.Cells(4).Value)) & """></td>")

                p.outputStream.WriteLine("</tr>")

            Next
            ' Closes the Destinations form. Its buttons call postdstdata and refreshDstData.
            p.outputStream.WriteLine("</table>
<button type=button class=""btn btn-primary btn-success"" onclick=""postdstdata()"">Submit Changes</button>
<button type=button class=""btn btn-primary btn-default"" onclick=""refreshDstData()"">Refresh</button>
</form>
</div>
</div>
</div>")


            ' Closes the wrappers and adds the modal. Its #myTable is the element the inline
            ' script turns into a DataTable and fills with advertised sources.
            p.outputStream.WriteLine("</div>
</div>
</div>
</div>
<div class=""modal fade"" id=""myModal"">
<div class=""modal-dialog"">
      <div class=""modal-content"">
        <div id=""modaldata"" data-id=""nothing"" class=""modal-header"">
          <button type=""button"" class=""close"" data-dismiss=""modal"" aria-hidden=""true"">×</button>
          <h3 class=""modal-title""><i class=""fa fa-spinner fa-spin fa-1x fa-fw""></i>Virtual Device Manager Sources</h3>
        </div>
        <div class=""modal-body"">
		  <h5 class=""text-center"">Advertised Livewire Sources</h5>
          <table id=""myTable"" class=""table table-striped"" >  
        <thead>  
          <tr>  
            <th>Source Name</th>  
            <th>Source Number</th>  
            
          </tr>  
        </thead>  
        <tbody>  
           
        </tbody>  
      </table>  
         
		</div>
        <div class=""modal-footer"">
		<button type=""button"" class=""btn btn-default "" onclick=""refreshData()"">Refresh</button>
          <button type=""button"" class=""btn btn-default "" data-dismiss=""modal"">Close</button>
         
        </div>
				
      </div><!-- /.modal-content -->
    </div><!-- /.modal-dialog -->
  </div><!-- /.modal -->



</body>
</html>")

            ' Pushes the rest of the buffered page to the client.
            p.outputStream.Flush()
        End If
    End Sub
    ''' <summary>
    ''' The r argument is ByVal and is replaced by File.OpenText, so the caller's variable is never
    ''' touched. A missing file throws after the success header has already been written.
    ''' </summary>
    Private Sub sendHttpFile(r As IO.StreamReader, filetoopen As String, p As HttpProcessor)

        r = File.OpenText(filetoopen)
        ' Copies line by line with WriteLine, so the file's line endings become the writer's
        ' NewLine. The loop writes the line it just read before testing for the end.
        Dim str As String = r.ReadLine()
        p.outputStream.WriteLine(str)

        While (Not str Is Nothing)
            str = r.ReadLine()
            p.outputStream.WriteLine(str)

        End While
        ' Flushes before closing the file so the whole text reaches the client.
        p.outputStream.Flush()
        r.Close()

    End Sub

    ''' <summary>
    ''' The r parameter is not read; the whole file is loaded into memory at once.
    ''' </summary>
    Private Sub sendBinaryFile(r As IO.BinaryReader, filetoopen As String, p As HttpProcessor)
        Dim x() As Byte = File.ReadAllBytes(filetoopen)
        ' The headers wait in the text writer; they go out before the bytes.
        p.outputStream.Flush()

        ' Writes the raw bytes through binaryStream, separate from the text writer the header
        ' used.
        p.binaryStream.Write(x)

    End Sub
    ''' <summary>
    ''' Reads the whole body before routing. Unlike the GET side, these routes use exact Equals, so
    ''' a query string prevents a match. Paths that match no route get no response from this method.
    ''' Each matched route answers with freshly built JSON, so the client sees the state after the
    ''' update.
    ''' </summary>
    Public Overrides Sub handlePOSTRequest(ByVal p As HttpProcessor, ByVal inputData As StreamReader, ver_device As Device)
        Console.WriteLine("POST request:     {0}", p.http_url)
        Dim result As String = inputData.ReadToEnd()
        If p.http_url.Equals("/updatesource.php") Then

            p.writeSuccess("text/html", "")

            ' Applies the edits before the JSON is built, so the reply already reflects them.
            updatesources(result, ver_device)
            p.outputStream.WriteLine(buildJsonArray_devicesrc(ver_device))
        ElseIf p.http_url.Equals("/updatedest.php") Then

            p.writeSuccess("text/html", "")

            updatedestinations(result, ver_device)
            p.outputStream.WriteLine(buildJsonArray_devicedst(ver_device))
        ElseIf p.http_url.Equals("/setdevicestate.php") Then

            ' Expects a body like "state=true": removing "state=" leaves "true", and CBool gives
            ' True. Numeric text such as "0" also converts, while any other text throws
            ' InvalidCastException before a response is written.
            ver_device.device_State = CBool(result.Replace("state=", ""))

            p.writeSuccess("text/html", "")


            p.outputStream.WriteLine(buildJsonArray_devicecfg(ver_device))

        End If
    End Sub
    ''' <summary>
    ''' Writes the head for device.html. It loads no DataTables assets. Its onload calls
    ''' getSourceData once and then polls every 1000 ms. It leaves &lt;body&gt; open for the caller
    ''' to close.
    ''' </summary>
    Private Sub sendDeviceHeader(ByVal p As HttpProcessor, ver_device As Device)
        p.writeSuccess("text/html", "")
        p.outputStream.WriteLine("<html lang=""en""><head><TITLE>" & WebUtility.HtmlEncode(ver_device.dns) & "</TITLE>")
        p.outputStream.WriteLine("<meta charset=""utf-8"">")
        p.outputStream.WriteLine("<!--AMC><axiaDeviceManagementPattern id='" & ver_device.devn.Replace("""", "") & "'>")
        p.outputStream.WriteLine("<systemPageURL>/cgi-bin/cgi_sys</systemPageURL>")
        p.outputStream.WriteLine("<icon>/amc/icon48x48.png</icon>")
        p.outputStream.WriteLine("<amcConfigurationManager>AMC1.0:script?amc/Configuration.vb</amcConfigurationManager>")
        p.outputStream.WriteLine("<amcFirmwareManager>AMC1.0:script?amc/Firmware.vb</amcFirmwareManager>")
        p.outputStream.WriteLine("</axiaDeviceManagementPattern><!AMC-->")
        p.outputStream.WriteLine("<link href=""bin/www/css/bootstrap.min.css"" type=""text/css"" rel=""stylesheet"" >
                                        <link href=""bin/www/css/bootstrap-toggle.min.css"" type=""text/css"" rel=""stylesheet"" >
                                        <link href=""bin/www/css/font-awesome.css"" type=""text/css"" rel=""stylesheet"" >
                                        <script src=""bin/www/js/jquery.min.js""></script>
                                        <script src=""bin/www/js/bootstrap.min.js""></script>
                                        <script src=""bin/www/js/bootstrap-toggle.min.js""></script>
                                        <script src=""bin/www/js/vdm.js""></script>
</head>
<style>
.panel-title > a:before {
    float: right !important;
    font-family: FontAwesome;
    content:""\f056"";
    padding-right: 5px;
}
.panel-title > a.collapsed:before {
    float: right !important;
    content:""\f055"";
}
.panel-title > a:hover, 
.panel-title > a:active, 
.panel-title > a:focus  {
    text-decoration:none;
}
</style>
<script>
window.onload= function()
{
getSourceData();
setInterval(""polldevice()"", 1000);
				
	                                     }
$(function() {
    $('#devicestateinput').change(function() {
        postdevicestate($(this).prop('checked'));
 
    })
  })

</script>
<body>")

    End Sub
    ''' <summary>
    ''' Turns the posted source form into SRC messages for get_device_config.Process_Src_Message.
    ''' </summary>
    Private Sub updatesources(ByVal result As Object, ver_device As Device)

        ' The body must be a flat JSON object of string pairs. An empty object yields no messages.
        Dim data As Dictionary(Of String, String) = JsonConvert.DeserializeObject(Of Dictionary(Of String, String))(CStr(result))
        ' Pairs are read by position in groups of five (psnm, rtpa, rtpe, rtpp, nchn), the order
        ' the source form emits. With 10 pairs, p takes 0 and 5.
        For p As Integer = 0 To data.Count - 1 Step 5

            ' Example: psnm_3="News", rtpa_3="3", rtpe_3="1", rtpp_3="12", nchn_3="2" gives SRC 3
            ' PSNM:"News" RTPA:"<livewire_to_multicast("3","From Source")>" RTPE:1 RTPP:12 NCHN:2.
            ' The number comes from the first key of each group with "psnm_" removed.
            get_device_config.Process_Src_Message("SRC " & data.Keys(p).Replace("psnm_", "") & " PSNM:""" & data.Values(p) & """ RTPA:""" & get_utils.livewire_to_multicast(data.Values(p + 1), "From Source") & """ RTPE:" & data.Values(p + 2) & " RTPP:" & data.Values(p + 3) & " NCHN:" & data.Values(p + 4), ver_device)

        Next

    End Sub
    ''' <summary>
    ''' Turns the posted destination form into DST messages for
    ''' get_device_config.Process_Dst_Message.
    ''' </summary>
    Private Sub updatedestinations(ByVal result As Object, ver_device As Device)

        Dim data As Dictionary(Of String, String) = JsonConvert.DeserializeObject(Of Dictionary(Of String, String))(CStr(result))
        ' Groups of four (name, addr, backfeed, ougn), read by position as the destination form
        ' emits them.
        For p As Integer = 0 To data.Count - 1 Step 4

            ' Example: name_2="Out", addr_2="7", backfeed_2="To Source", ougn_2="0" gives DST 2
            ' NAME:"Out" ADDR:"<livewire_to_multicast("7","To Source")>" OUGN:0. Unlike sources,
            ' which always pass "From Source", the backfeed choice is passed to the address
            ' conversion.
            get_device_config.Process_Dst_Message("DST " & data.Keys(p).Replace("name_", "") & " NAME:""" & data.Values(p) & """ ADDR:""" & get_utils.livewire_to_multicast(data.Values(p + 1), data.Values(p + 2)) & """ OUGN:" & data.Values(p + 3), ver_device)


        Next

    End Sub
    ''' <summary>
    ''' Returns the bare attribute text "selected" when the two strings match ignoring case,
    ''' otherwise an empty string. Example: ("from source", "From Source") gives "selected".
    ''' </summary>
    Private Function optionSelected(ByVal seloption As String, ByVal selected As String) As String
        If seloption.ToLower = selected.ToLower Then
            Return "selected"
        Else
            Return ""
        End If

    End Function

    ''' <summary>
    ''' Builds the snapshot that polldevice and the device-state POST return: one "device" object
    ''' holding identity fields, counts and the two connection collections.
    ''' </summary>
    Private Function buildJsonArray_devicecfg(ByVal ver_device As Device) As String
        Dim obj As New JObject(
New JProperty("device",
                          New JObject(
                              New JProperty("dns", ver_device.dns),
                              New JProperty("ip", ver_device.ip),
                              New JProperty("model", ver_device.model),
                              New JProperty("devicestate", get_utils.get_device_state(ver_device.devicestate)),
                              New JProperty("devicetype", ver_device.devicetype),
                              New JProperty("ndst", ver_device.ndst),
                              New JProperty("nsrc", ver_device.nsrc),
                              New JProperty("ngpi", ver_device.ngpi),
                              New JProperty("ngpo", ver_device.ngpo),
                              New JProperty("devn", ver_device.devn),
                              New JProperty("port93", ver_device.connections.Count.ToString),
                              New JProperty("port4010", ver_device.connections4010.Count.ToString),
                              New JProperty("port93connections", ver_device.connections),
                              New JProperty("port4010connections", ver_device.connections4010)
                          )
)
)
        ' JToken.ToString produces indented JSON.
        Return obj.ToString()
    End Function
    ''' <summary>
    ''' Produces one property per source grid row, keyed "source" plus the number; row 3 becomes
    ''' "source3". It reads columns 0 through 6 with the same conversions the HTML form uses.
    ''' </summary>
    Private Function buildJsonArray_devicesrc(ByVal ver_device As Device) As String
        Dim obj As New JObject()
        Try

            ' The same control-path lookup as the page. A missing grid throws here and is caught
            ' below.
            For Each r As DataGridViewRow In TryCast(ver_device.tabcontrol.Controls("sources").Controls(0).Controls(0), DataGridView).Rows

                ' JObject.Add throws when two rows share a number, because the property names
                ' would repeat.
                obj.Add(New JProperty("source" & r.Cells(0).Value,
                          New JObject(
                              New JProperty("srcnum", r.Cells(0).Value),
                              New JProperty("psnm", r.Cells(1).Value),
                              New JProperty("rtpe", get_utils.get_enabled_value(r.Cells(2).Value)),
                              New JProperty("rtpa", r.Cells(3).Value),
                              New JProperty("nchn", get_utils.get_channelcount_value(r.Cells(4).Value)),
                              New JProperty("rtpp", get_utils.get_streamtype_value(r.Cells(5).Value)),
                              New JProperty("ingn", r.Cells(6).Value)
                          )
)
                        )

            Next

            Return obj.ToString()

        Catch ex As Exception
            ' Any failure, including a missing grid or duplicate numbers, returns an empty string,
            ' so the client gets an empty body rather than an error.
            Return ""
        End Try

    End Function
    ''' <summary>
    ''' Destination counterpart, keyed "destintation" plus the number. Clients must use that exact
    ''' spelling.
    ''' </summary>
    Private Function buildJsonArray_devicedst(ByVal ver_device As Device) As String
        Dim obj As New JObject()
        Try

            For Each r As DataGridViewRow In TryCast(ver_device.tabcontrol.Controls("destinations").Controls(0).Controls(0), DataGridView).Rows
                ' Columns 0 through 4 map to dstnum, name, addr, backfeed and ougn without
                ' conversion.
                obj.Add(New JProperty("destintation" & r.Cells(0).Value,
                          New JObject(
                              New JProperty("dstnum", r.Cells(0).Value),
                              New JProperty("name", r.Cells(1).Value),
                              New JProperty("addr", r.Cells(2).Value),
                              New JProperty("backfeed", r.Cells(3).Value),
                              New JProperty("ougn", r.Cells(4).Value)
                          )
)
                        )


            Next

            Return obj.ToString()
        Catch ex As Exception
            ' Failures return an empty string, as with the sources feed.
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Lists the sources advertised for this device, read from the mcast_advd_list collection
    ''' reached through MainForm.f.
    ''' </summary>
    Private Function buildJsonArray_deviceadvdsrc(ByVal ver_device As Device) As String
        Dim obj As New JObject()
        Try


            ' A running index gives keys "0", "1", "2", and so on, in the order the matching
            ' client stores its sources.
            Dim p As Integer = 0
            For Each s As LivewireAdvertismentClient In MainForm.f.mcast_advd_list
                ' Matches clients to the device by guid; the first match is used.
                If s.ver_device.guid = ver_device.guid Then
                    For Each src As LivewireSource In s.Sources

                        ' The number is taken from the source address text by
                        ' get_utils.get_livewirenumber; the name is copied as-is.
                        obj.Add(New JProperty(p.ToString,
                                  New JObject(
                                      New JProperty("srcnum", get_utils.get_livewirenumber(src.sourceaddress.ToString)),
                                      New JProperty("srcname", src.name)
                                  )
                                )
                                )
                        p += 1
                    Next
                    ' Stops after the first matching client, so any later client with the same
                    ' guid is ignored.
                    Exit For
                End If
            Next

            ' With no matching client, or one with no sources, this returns "{}".
            Return obj.ToString()

        Catch ex As Exception
            ' An exception anywhere, for example the list changing during the loop, yields an
            ' empty string.
            Return ""
        End Try
    End Function

End Class
