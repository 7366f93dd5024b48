
    <style type="text/css">
        .noClose .ui-dialog-titlebar-close { display: none; }
    </style>
    <script src="../Scripts/jquery.min.js" type="text/javascript"></script>
    <script src="../Scripts/jquery-ui.min.js" type="text/javascript"></script>
    <script src="../Scripts/jquery.datetimepicker.full.min.js" type="text/javascript"></script>
    <script src="../Scripts/dataTables.min.js" type="text/javascript"></script>
    <script type="text/javascript">
                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                     
        // This page for the patient: loaded afresh when a partial postback fails
        var pageUrl = 'InfusionTransfustion.aspx?Pt_No=' + '';

        // A message of the kind Info, Warning or Error in #divMessage
        function ShowError(kind, text) {
            $('#divMessage').stop(true, true).attr('class', 'msg' + kind).text(text).show().delay(4000).fadeOut('slow');
        }

        // The client state of the item entry row after each postback
        function ResetRepeaterItemEntry() {
            $('#divDictionary').hide();
            $('[id$=chk_FooterVarify]').toggle($('[id$=hdn_FooterVerify]').val() == 'Y');
        }

        // The pickers' formatter reads a 12-hour time an hour early: it gets the time as a 24-hour one
        var dateFormatter = new DateFormatter();
        $.datetimepicker.setDateFormatter({
            parseDate: function (text, format) {
                var m = /^(.* )(\d{1,2})(:\d{2}:\d{2}) (AM|PM)$/i.exec(text);
                if (m && format == 'd/m/Y h:i:s A') {
                    return dateFormatter.parseDate(m[1] + (m[2] % 12 + (m[4].toUpperCase() == 'PM' ? 12 : 0)) + m[3], 'd/m/Y H:i:s');
                }
                return dateFormatter.parseDate(text, format);
            },
            formatDate: function (date, format) {
                return dateFormatter.formatDate(date, format);
            }
        });

        // The start and end time pickers: nothing before hidMinStartDate
        function SetTimePicker() {
            $('#txt_StartTime, #txt_EndTime').datetimepicker({
                format: 'd/m/Y h:i:s A', formatDate: 'd/m/Y', step: 15,
                minDate: new Date($('#hidMinStartDate').val())
            });
        }

        // Pages of the previous entries
        function SetDatatableDetails() {
            if (!$.fn.dataTable.isDataTable('#tblHistory')) {
                $('#tblHistory').DataTable({ ordering: false, searching: false, lengthChange: false, info: false, pageLength: 10 });
            }
        }

        // Enter moves to the next field
        function keyCodeEnterFocusNext() {
            $('.jumpFocusToNext').off('keydown.next').on('keydown.next', function (e) {
                if (e.which == 13 && !$('#divDictionary').is(':visible')) {
                    var fields = $('input:visible:enabled, textarea:visible:enabled');
                    fields.eq(fields.index(this) + 1).focus();
                    e.preventDefault();
                }
            });
        }

        // Digits and one dot
        function numDotOnly(e) {
            var key = e.which || e.keyCode;
            if (key == 46) {
                return (e.target || e.srcElement).value.indexOf('.') < 0;
            }
            return key < 32 || (key >= 48 && key <= 57);
        }

        function DisplayPreviousEntryView() {
            $('#divEntry, #ViewButton').hide();
            $('#ListHistory, #btnBack, #btnClearBack').show();
            $('#tblHistory').DataTable().columns.adjust();
        }

        function DisplayBackView() {
            $('#ListHistory, #btnBack, #btnClearBack').hide();
            $('#divEntry, #ViewButton').show();
        }

        // The look-up of the clsDictList boxes: items, or doctors for txt_doc
        var dictBox = null, dictTimer = null;

        function LoadDictionary(box) {
            var text = $.trim(box.value);
            if (text == '') {
                $('#divDictionary').hide();
                return;
            }
            $.getJSON('DictionaryList.ashx', { type: box.id == 'txt_doc' ? 'Doctor' : 'Item', text: text }, function (list) {
                var div = $('#divDictionary').empty(), rect = box.getBoundingClientRect();
                dictBox = box;
                $.each(list, function (i, row) {
                    $('<div class="dictRow"></div>').text(row.Name).data('row', row).appendTo(div);
                });
                div.children().first().addClass('dictActive');
                div.css({ top: rect.bottom, left: rect.left, minWidth: rect.width }).toggle(list.length > 0);
            });
        }

        function PickDictionary(row) {
            $('#divDictionary').hide();
            $(dictBox).val(row.Name);
            if (dictBox.id == 'txt_doc') {
                $('#hdnDoCode').val(row.Code);
            } else {
                $('[id$=hdn_FooterItemCode]').val(row.Code);
                $('[id$=hdn_FooterItemDesc]').val(row.Name);
                $('[id$=hdn_FooterVerify]').val(row.Verify);
                $('[id$=chk_FooterVarify]').prop('checked', false).toggle(row.Verify == 'Y');
            }
        }

        // A name typed and not picked has no code
        $(document).on('input', '.clsDictList', function () {
            var box = this;
            if (box.id == 'txt_doc') {
                $('#hdnDoCode').val('');
            } else {
                $('[id$=hdn_FooterItemCode], [id$=hdn_FooterItemDesc], [id$=hdn_FooterVerify]').val('');
                $('[id$=chk_FooterVarify]').prop('checked', false).hide();
            }
            clearTimeout(dictTimer);
            dictTimer = setTimeout(function () { LoadDictionary(box); }, 250);
        });

        $(document).on('keydown', '.clsDictList', function (e) {
            var div = $('#divDictionary'), active = div.children('.dictActive'), next;
            if (!div.is(':visible')) {
                return;
            }
            if (e.which == 38 || e.which == 40) {
                next = e.which == 40 ? active.next() : active.prev();
                if (next.length) {
                    active.removeClass('dictActive');
                    next.addClass('dictActive');
                }
                e.preventDefault();
            } else if (e.which == 13) {
                PickDictionary(active.data('row'));
                e.preventDefault();
            } else if (e.which == 27) {
                div.hide();
            }
        });

        $(document).on('mousedown', '#divDictionary .dictRow', function (e) {
            e.preventDefault();
            PickDictionary($(this).data('row'));
        });

        $(document).on('blur', '.clsDictList', function () {
            $('#divDictionary').hide();
        });

        // Double verification: ticking the item's box asks for a second user
        $(document).on('change', '[id$=chk_FooterVarify]', function () {
            if (this.checked) {
                $('#txtUserId, #txtPassword').val('');
                $('#divUserSelection').dialog('open');
            }
        });

        function VerifyUser() {
            $('#hdnUserName').val($('#txtUserId').val());
            $('#hdnPassword').val($('#txtPassword').val());
            __doPostBack('btnVerify', '');
        }

        // Alt+S saves
        $(document).on('keydown', function (e) {
            if (e.altKey && e.which == 83) {
                e.preventDefault();
                $('#btSave').click();
            }
        });

        $(function () {
            $('#divUserSelection').dialog({
                autoOpen: false, modal: true, width: 360, dialogClass: 'noClose', closeOnEscape: false,
                buttons: {
                    OK: VerifyUser,
                    Cancel: function () {
                        $('[id$=chk_FooterVarify]').prop('checked', false);
                        $(this).dialog('close');
                    }
                }
            });
            Sys.WebForms.PageRequestManager.getInstance().add_endRequest(function (sender, args) {
                if (args.get_error()) {
                    args.set_errorHandled(true);
                    window.location.href = pageUrl;
                }
                ResetRepeaterItemEntry();
            });
        });
                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                    
        var msgButtonId = '';

        // UserMsgBox: Yes posts MsgButton
        function UserMsgBox(text, title) {
            $('#divMsgBox').text(text).dialog({
                modal: true, title: title, dialogClass: 'noClose', closeOnEscape: false, width: 420,
                buttons: {
                    Yes: function () { $(this).dialog('destroy'); $('#' + msgButtonId).click(); },
                    No: function () { $(this).dialog('destroy'); DisplayPreviousEntryView(); }
                }
            });
        }
    </script>
                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                            
                                <table id="tblItemEntry" class="listing" style="width: 100%;">
                                <tr class="listingHeader">
                                    <th style="width: 4%;">No.</th>
                                    <th style="width: 40%;">Item</th>
                                    <th style="width: 10%;">Quantity</th>
                                    <th style="width: 1%;"></th>
                                    <th style="width: 35%;">Remarks</th>
                                    <th style="width: 10%;">Verified</th>
                                    <th></th>
                                    <th></th>
                                </tr>
                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                          
                                <table id="tblHistory" class="listing display" style="width: 100%;">
                                <thead>
                                <tr class="listingHeader">
                                    <th>No.</th>
                                    <th>Date</th>
                                    <th>Items</th>
                                    <th>Remarks</th>
                                    <th>Doctor</th>
                                    <th>Start Time</th>
                                    <th>End Time</th>
                                    <th>User</th>
                                    <th></th>
                                    <th></th>
                                </tr>
                                </thead>
                                <tbody>
                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                      
                    <table class="patientInfo" style="width: 100%;">
                        <tr>
                            <td>
                                Patient No.
                            </td>
                            <td>
                                
                                                                                                                                                                           
                            </td>
                        </tr>
                        <tr>
                            <td>
                                IP No.
                            </td>
                            <td>
                                
            
                            </td>
                        </tr>
                        <tr>
                            <td>
                                Room Type
                            </td>
                            <td>
                                
           
                </div>

                <div id="divEntry">
                    <table class="entryTimes" style="width: 100%;">
                        <tr>
                            <td style="width: 9%;">
                                Start Time
                            </td>
                            <td style="width: 21%;">
                                
                                                                                                                                                                                                                                                             
                            </td>
                            <td style="width: 9%;">
                                End Time
                            </td>
                            <td style="width: 21%;">
                                
                                                                                         
                            </td>
                            <td style="width: 7%;">
                                Doctor
                            </td>
                            <td style="width: 33%;">
                                
                                                                            
                            </td>
                        </tr>
                    </table>

                            
                                                                                                                                                                                                                   
                    </div>

                    <div id="divButtons">
                        <table style="margin: 8px auto;">
                            <tr>
                              <td>
                                 
                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                             
                              </td>
                            </tr>
                        </table>
                    </div>
                    
                                                                                                                                                                                                                     
                <div class="Clear">
                </div>
            
                                                                                                                                                                                                                                    
        <div id="divPage">
            <div class="pageTitle">
                INFUSION / TRANSFUSION ENTRY</div>
            <div id="divMessage" style="display: none;">
            </div>
            <div id="divDictionary" style="display: none;">
            </div>
            <div id="divMsgBox" style="display: none;">
            </div>
            
                                                                                                                                                                                                                                                  
                    <div id="divVerify">
                        <div id="divUserSelection" title="Double Verification" style="display: none;">
                            <table>
                                    <tr>
                                        <td>
                                            User Id
                                        </td>
                                        <td>
                                            
                                                                                                                                                         
                                        </td>
                                    </tr>
                                    <tr>
                                        <td>
                                            Password
                                        </td>
                                        <td>
                                            
                                                      