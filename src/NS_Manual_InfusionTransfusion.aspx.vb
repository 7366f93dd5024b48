Imports System.Data.OleDb
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.Core
Imports System.Web.UI.HtmlControls
Imports System.IO
Imports System.Web
Imports System.Globalization

Public Partial Class NS_InfusionTransfustion
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Session-backed table pairing an ItemCode with the UserCode of the second user who verified
    ''' it. The getter builds it with two columns on first use and stores it under "VerifyUsers", so
    ''' every later read in the session returns that same instance and row changes persist across
    ''' postbacks without being stored again. Because a missing table is always rebuilt, the getter
    ''' never returns Nothing, and the IsNot Nothing checks elsewhere only guard the row count.
    ''' </summary>
    Private Shared ReadOnly Property dtUsers As DataTable
        Get
            ' TryCast yields Nothing both when the key is absent and when the stored value is not
            ' a DataTable, so either case rebuilds an empty table and overwrites the session
            ' entry.
            Dim dt As DataTable = TryCast(HttpContext.Current.Session("VerifyUsers"), DataTable)
            If dt Is Nothing Then
                dt = New DataTable
                dt.Columns.Add("ItemCode")
                dt.Columns.Add("UserCode")
                HttpContext.Current.Session("VerifyUsers") = dt
            End If
            Return dt
        End Get
    End Property
#Region "-   PRIVATE METHODS (Related to entire module) -"
    ''' <summary>
    ''' Reads the first row returned for the IpNo query value and fills the header labels, plus the
    ''' hidden fields hdnDoCode, hdnIpNo and hdnPtNo that the save and update methods read back. Any
    ''' exception, such as a missing query value or an empty result where Rows(0) throws, is logged
    ''' and swallowed, so the header can be left partly filled.
    ''' </summary>
    Private Sub LoadInPatientInfo()

        'Purpose :   Load Patient Information to page

        Dim objGenFunc As GenFunction
        Dim dtInPatient As DataTable
        Dim objInPatientBLL As InPatientBLL
        Try
            objInPatientBLL = New InPatientBLL
            dtInPatient = New DataTable
            ' Both IpNo and Pt_No must be in the query string; calling ToString on a missing value
            ' throws and sends control to the Catch block.
            dtInPatient = objInPatientBLL.GetInPatientInfo(Request.QueryString("IpNo").ToString())
            divLbl_pId.InnerText = Request.QueryString("Pt_No").ToString()
            ' hdnDoCode keeps the attending doctor's code. ValidatePage refuses to save while it
            ' or txt_doc is empty, so a patient without DoCode needs a doctor set some other way,
            ' for example by the history edit that copies itc_Docode.
            If IsDBNull(dtInPatient.Rows(0).Item("DoCode")) = False Then
                hdnDoCode.Value = dtInPatient.Rows(0).Item("DoCode").ToString()
            End If
            hdnIpNo.Value = Request.QueryString("IpNo")
            hdnPtNo.Value = Request.QueryString("Pt_No").ToString()
            divLbl_IpNo.InnerText = Request.QueryString("IpNo").ToString()
            objGenFunc = New GenFunction
            ' The admit time is shown with a 12-hour clock and AM/PM designator, the same pattern
            ' the validation and save code uses to parse the time boxes.
            divLbl_AdmitDate.InnerText = objGenFunc.GetDateString(CDate(dtInPatient.Rows(0).Item("AdmitDate")), "dd/MM/yyyy hh:mm:ss tt")

            ' Builds the gender and age fragment. For example, Gender "F", YearAge 34, MonthAge 0
            ' and DayAge 5 give "<span>F/ 34Y 5D</span>", because zero or DBNull parts are
            ' skipped.
            Dim strSex As String = "<span>"

            strSex = strSex & dtInPatient.Rows(0).Item("Gender") + "/ "
            ' AndAlso makes sure the > 0 comparison is only evaluated for a value that is not
            ' DBNull.
            If IsDBNull(dtInPatient.Rows(0).Item("YearAge")) = False AndAlso dtInPatient.Rows(0).Item("YearAge") > 0 Then
                strSex = strSex & dtInPatient.Rows(0).Item("YearAge").ToString() & "Y "
            End If
            If IsDBNull(dtInPatient.Rows(0).Item("MonthAge")) = False AndAlso dtInPatient.Rows(0).Item("MonthAge") > 0 Then
                strSex = strSex & dtInPatient.Rows(0).Item("MonthAge").ToString() & "M "
            End If
            If IsDBNull(dtInPatient.Rows(0).Item("DayAge")) = False AndAlso dtInPatient.Rows(0).Item("DayAge") > 0 Then
                strSex = strSex & dtInPatient.Rows(0).Item("DayAge").ToString() & "D"
            End If
            strSex = strSex & "</span>"

            ' The patient name is HTML-encoded because the target is InnerHtml; the age span that
            ' follows is appended as markup.
            divLbl_PatientName.InnerHtml = HttpUtility.HtmlEncode(dtInPatient.Rows(0).Item("PatientName")) & ",    " & strSex

            If IsDBNull(dtInPatient.Rows(0).Item("NursingStation")) = False Then
                divLbl_NursingStation.InnerText = CType(dtInPatient.Rows(0).Item("NursingStation"), String)
            End If

            If IsDBNull(dtInPatient.Rows(0).Item("BedNo")) = False Then
                divLbl_BedNo.InnerText = CType(dtInPatient.Rows(0).Item("BedNo"), String)
            End If

            If IsDBNull(dtInPatient.Rows(0).Item("DoctorName")) = False Then
                ' The doctor name is shown with a "Dr. " prefix and also copied into txt_doc,
                ' which ValidatePage requires to be non-empty.
                div_Doctor.InnerText = "Dr. " + dtInPatient.Rows(0).Item("DoctorName")
                txt_doc.Value = dtInPatient.Rows(0).Item("DoctorName")
            End If

            If IsDBNull(dtInPatient.Rows(0).Item("RoomType")) = False Then
                div_RoomType.InnerText = CType(dtInPatient.Rows(0).Item("RoomType"), String)
            End If

            ' Unlike the other optional fields, the room description is explicitly blanked when
            ' the column is null.
            If IsDBNull(dtInPatient.Rows(0).Item("RMC_DESC")) = False Then
                Div_Room.InnerText = CType(dtInPatient.Rows(0).Item("RMC_DESC"), String)
            Else
                Div_Room.InnerText = ""
            End If

        Catch ex As Exception

            ' Logs the method name, message and raw URL of the request so the failure can be
            ' traced; nothing is shown to the user.
            Dim objException As New GenFunction
            With objException
                .AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            End With
        End Try
    End Sub

    ''' <summary>
    ''' Builds a jQuery snippet for #divMessage. An empty message clears and hides the div; any
    ''' other text is placed inside it and shown, and with bAutoHide the div fades out after 4000
    ''' ms.
    ''' </summary>
    Private Sub ShowMessage(ByVal sMessage As String, Optional ByVal bAutoHide As Boolean = True)

        'Purpose : Display Error / Information Message 

        Dim sScript As String
        If sMessage = "" Then
            sScript = "$('#divMessage').html('').hide();"
        Else
            sScript = "$('#divMessage').html('" & sMessage & "');"
            sScript = sScript & "$('#divMessage').show();"
            If bAutoHide Then
                sScript = sScript & "$('#divMessage').delay(4000).fadeOut('slow');"
            End If
        End If

        ' The script key joins the current time, to the second, with the next Rnd value. Two
        ' messages registered in the same second therefore usually get distinct keys, which
        ' matters because a second block registered with an existing type and key is ignored.
        ScriptManager.RegisterClientScriptBlock(Page, Page.GetType, DateTime.Now.ToString("yyyyMMddHHmmss") & Rnd(500), sScript, True)
    End Sub

    ''' <summary>
    ''' Resets the entry grid by binding it to an empty ten-column table, then rebinds the history
    ''' grid to the stored entries for this admission. It runs on first load, after a successful
    ''' save, update or cancel, and on clear-back, so it is the common way back to a blank form.
    ''' </summary>
    Private Sub InitializeRepeater()

        'Purpose : Intialize Data table and Repeater Control

        Dim dt As DataTable
        Dim objInfusionTransfusionBLL As InfusionTransfusionBLL
        Dim objInfusionTransfusionDto As InfusionTransfusionDto
        dt = New DataTable
        objInfusionTransfusionBLL = New InfusionTransfusionBLL
        objInfusionTransfusionDto = New InfusionTransfusionDto
        ' The same ten column names are rebuilt in the entry grid's ItemCommand handler and
        ' produced by renaming columns in the history edit, so every data source bound to the
        ' entry grid has one shape.
        dt.Columns.Add("slno")
        dt.Columns.Add("ItemSlno")
        dt.Columns.Add("DbSerialNo")
        dt.Columns.Add("ItemCancel")
        dt.Columns.Add("ItemOrder")
        dt.Columns.Add("ItemCode")
        dt.Columns.Add("ItemName")
        dt.Columns.Add("qty")
        dt.Columns.Add("Remark")
        dt.Columns.Add("Verified")
        ' Binding an empty table still creates the footer item. The handlers reach that footer as
        ' the repeater's last child control to read and write the new-item fields.
        rptr_InfusionTransfustionEntry.DataSource = dt
        rptr_InfusionTransfustionEntry.DataBind()

        ' Needs IpNo in the query string; a missing value throws here, and this method has no Try
        ' block.
        objInfusionTransfusionDto.IP_NO = Request.QueryString("IpNo").ToString()
        Rptr_InfusionTransfusionHistory.DataSource = objInfusionTransfusionBLL.GetInfusionTransfusionReport(objInfusionTransfusionDto)
        Rptr_InfusionTransfusionHistory.DataBind()

    End Sub

    ''' <summary>
    ''' Checks that both time boxes are filled, parses them, rejects an end before the start, and
    ''' requires both a doctor code and a doctor name. Each failure queues a warning script and
    ''' returns False. If parsing throws, the Catch block clears both time boxes and reports an
    ''' invalid format.
    ''' </summary>
    Private Function ValidatePage() As Boolean

        'Purpose : Validate Page 

        Dim objGenFxn As New GenFunction
        Dim dtStartDateTime, dtEndDateTime As Date
        Try

            Dim dateDiff As System.TimeSpan
            Dim startdate, enddate As String
            startdate = txt_StartTime.Value
            enddate = txt_EndTime.Value

            If txt_StartTime.Value = "" Then
                objGenFxn.RunScript(Me, "ShowError('Warning','Please Select Start Time');", False)
                txt_StartTime.Focus()
                Return False
            End If

            If txt_EndTime.Value = "" Then
                objGenFxn.RunScript(Me, "ShowError('Warning','Please Select End Time');", False)
                txt_EndTime.Focus()
                Return False
            End If

            ' Both boxes are parsed with the same 12-hour pattern, so the inputs must carry
            ' seconds and an AM/PM designator to match it.
            objGenFxn.ConvertToDate(startdate, dtStartDateTime, "dd/MM/yyyy hh:mm:ss tt")
            objGenFxn.ConvertToDate(enddate, dtEndDateTime, "dd/MM/yyyy hh:mm:ss tt")
            dateDiff = dtEndDateTime - dtStartDateTime

            ' Only a negative difference is rejected. For example, a start of 09:00:00 PM and an
            ' end of 08:00:00 PM on the same day give minus one hour and fail, while equal start
            ' and end times give zero and pass.
            If dateDiff < TimeSpan.Zero Then
                objGenFxn.RunScript(Me, "ShowError('Warning','End Date Cannot be Less Than Start Date ');", False)
                objGenFxn.RunScript(Me, "ResetRepeaterItemEntry()", False)
                Return False
            End If

            ' Or evaluates both sides; an empty value in either the hidden code or the visible
            ' name blocks the save.
            If (String.IsNullOrEmpty(hdnDoCode.Value) Or String.IsNullOrEmpty(txt_doc.Value)) Then
                objGenFxn.RunScript(Me, "ShowError('Warning','Please Enter Doctor Name');", False)
                objGenFxn.RunScript(Me, "ResetRepeaterItemEntry()", False)
                Return False
            End If

            Return True

        Catch ex As Exception
            ' Both time boxes are cleared on any exception, not only on a parse failure, so the
            ' user must re-enter both times.
            objGenFxn.RunScript(Me, "ShowError('Warning','Invalid Time Format');", False)
            txt_StartTime.Value = ""
            txt_EndTime.Value = ""
            txt_StartTime.Focus()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Builds a header DTO from the hidden fields and time boxes, then adds one item for each grid
    ''' row whose hdnItemCancel is not C, attaching a verifier from dtUsers where one is recorded.
    ''' The DTO is handed to Insert_InTrans_Fusion and its result is returned. Any exception is
    ''' logged and turned into False, so the caller only sees success or failure.
    ''' </summary>
    Private Function SaveDataFromPage() As Boolean

        'Purpose : Save Operation - According to Page state 

        Dim objGenFunc As New GenFunction
        Try
            Dim itemC As InfusionTransfusionItem
            Dim objInfusionTransfusionDto As InfusionTransfusionDto
            Dim objInfusionTransfusionBLL As InfusionTransfusionBLL
            Dim drArray() As Data.DataRow
            Dim currentDateTime As Date
            objInfusionTransfusionDto = New InfusionTransfusionDto
            objInfusionTransfusionBLL = New InfusionTransfusionBLL

            objInfusionTransfusionDto.IP_NO = hdnIpNo.Value
            objInfusionTransfusionDto.ITC_DOCODE = hdnDoCode.Value
            objGenFunc.ConvertToDate(txt_StartTime.Value, objInfusionTransfusionDto.ITD_STARTTIME, "dd/MM/yyyy hh:mm:ss tt")
            objGenFunc.ConvertToDate(txt_EndTime.Value, objInfusionTransfusionDto.ITD_ENDTIME, "dd/MM/yyyy hh:mm:ss tt")
            objInfusionTransfusionDto.PT_NO = hdnPtNo.Value
            ' Session("UserCode") must be set; if it is Nothing, ToString throws, the error is
            ' logged and the save returns False.
            objInfusionTransfusionDto.US_CODE = Session("UserCode").ToString()

            'For verification purpose only
            objGenFunc.ConvertToDate(DateTime.Now.ToString("dd/MM/yyyy hh:mm:ss tt", System.Globalization.CultureInfo.InvariantCulture), currentDateTime, "dd/MM/yyyy hh:mm:ss tt")

            With rptr_InfusionTransfustionEntry
                For i As Integer = 0 To rptr_InfusionTransfustionEntry.Items.Count - 1
                    ' Rows marked C were deleted in the grid before they were ever stored, so they
                    ' are left out of the insert entirely.
                    If CType(.Items(i).FindControl("hdnItemCancel"), HtmlInputHidden).Value <> GenFunction.enumItemCancel.C.ToString Then
                        itemC = New InfusionTransfusionItem
                        itemC.IT_NO = CType(.Items(i).FindControl("hdnItemCode"), HtmlInputHidden).Value
                        itemC.ITN_QTY = CType(.Items(i).FindControl("hdnQty"), HtmlInputHidden).Value
                        itemC.ITC_REMARKS = CType(.Items(i).FindControl("hdnRemark"), HtmlInputHidden).Value

                        ' Only the exact text "True" sets the flag to "Y"; other rows keep
                        ' whatever default the item object has, unlike the update path, which
                        ' writes "N".
                        If CType(.Items(i).FindControl("hdnVerified"), HtmlInputHidden).Value = "True" Then
                            itemC.ITC_DOUBLEVERIFIED = "Y"
                        End If

                        ' dtUsers is never Nothing, so the row count is the real test. The first
                        ' row matching the item code supplies the verifier. InsertUsers removes
                        ' older rows for a code before adding, which keeps one row per item in
                        ' normal use.
                        If dtUsers IsNot Nothing AndAlso dtUsers.Rows.Count > 0 Then
                            drArray = dtUsers.Select("ItemCode= '" + itemC.IT_NO + "'", "")
                            If Not (drArray Is Nothing) AndAlso drArray.Count > 0 Then
                                itemC.ITC_DOUBLEVERIFYUSCODE = CType(drArray(0)("UserCode"), String)
                                itemC.ITD_DOUBLEVERIFYTIME = currentDateTime
                            End If
                        End If

                        objInfusionTransfusionDto.InTransItem.Add(itemC)
                    End If
                Next
            End With

            ' The insert result is returned as-is; SaveButton_Click picks the success or error
            ' message from it.
            Return objInfusionTransfusionBLL.Insert_InTrans_Fusion(objInfusionTransfusionDto)

        Catch ex As Exception
            Dim objException As New GenFunction
            With objException
                .AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            End With
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Mirrors SaveDataFromPage for an entry already stored, which is identified by hdnDBCode. Each
    ''' item also carries its order, its cancel flag and an edit time, and the verification fields
    ''' are written explicitly either way, so an update can clear an earlier verification. The
    ''' result of Update_InTrans_Fusion is returned, and any exception is logged and returned as
    ''' False.
    ''' </summary>
    Private Function UpdateDataFromPage() As Boolean

        'Purpose : UpadateData - According to Page State

        Try

            Dim itemC As InfusionTransfusionItem
            Dim objInfusionTransfusionDto As InfusionTransfusionDto
            Dim objInfusionTransfusionBLL As InfusionTransfusionBLL
            Dim drArray() As Data.DataRow
            Dim currentDateTime As Date
            objInfusionTransfusionDto = New InfusionTransfusionDto
            objInfusionTransfusionBLL = New InfusionTransfusionBLL

            objInfusionTransfusionDto.IP_NO = hdnIpNo.Value
            objInfusionTransfusionDto.ITC_DOCODE = hdnDoCode.Value
            Dim objGenFunc As New GenFunction
            objGenFunc.ConvertToDate(txt_StartTime.Value, objInfusionTransfusionDto.ITD_STARTTIME, "dd/MM/yyyy hh:mm:ss tt")
            objGenFunc.ConvertToDate(txt_EndTime.Value, objInfusionTransfusionDto.ITD_ENDTIME, "dd/MM/yyyy hh:mm:ss tt")
            objInfusionTransfusionDto.PT_NO = hdnPtNo.Value
            objInfusionTransfusionDto.US_CODE = Session("UserCode").ToString()
            ' hdnDBCode is set when an entry is opened for editing from the history grid; it tells
            ' the update which stored entry to change.
            objInfusionTransfusionDto.ITN_SLNO = hdnDBCode.Value

            'For verification purpose only
            objGenFunc.ConvertToDate(DateTime.Now.ToString("dd/MM/yyyy hh:mm:ss tt", System.Globalization.CultureInfo.InvariantCulture), currentDateTime, "dd/MM/yyyy hh:mm:ss tt")
            With rptr_InfusionTransfustionEntry
                For i As Integer = 0 To rptr_InfusionTransfustionEntry.Items.Count - 1
                    ' A row is left out only when it is both marked C and has an empty item order.
                    ' A row added during this edit and then deleted (C, no order) is skipped. A
                    ' stored row that was deleted (C, order "2") is sent with its C flag so the
                    ' update can cancel it. A live row (I, any order) is sent. And evaluates both
                    ' sides, so every row must contain hdnItemOrder.
                    If Not (CType(.Items(i).FindControl("hdnItemCancel"), HtmlInputHidden).Value = GenFunction.enumItemCancel.C.ToString And CType(.Items(i).FindControl("hdnItemOrder"), HtmlInputHidden).Value.Length <= 0) Then

                        itemC = New InfusionTransfusionItem
                        itemC.IT_NO = CType(.Items(i).FindControl("hdnItemCode"), HtmlInputHidden).Value
                        itemC.ITN_QTY = CType(.Items(i).FindControl("hdnQty"), HtmlInputHidden).Value
                        itemC.ITC_REMARKS = CType(.Items(i).FindControl("hdnRemark"), HtmlInputHidden).Value
                        itemC.ITN_ORDER = CType(.Items(i).FindControl("hdnItemOrder"), HtmlInputHidden).Value
                        itemC.ITN_CANCEL = CType(.Items(i).FindControl("hdnItemCancel"), HtmlInputHidden).Value
                        ' Every item in one update shares the same edit time, truncated to whole
                        ' seconds as above.
                        itemC.EDT_DATE = currentDateTime

                        If CType(.Items(i).FindControl("hdnVerified"), HtmlInputHidden).Value = "True" Then
                            itemC.ITC_DOUBLEVERIFIED = "Y"
                        Else
                            ' Writing "N" rather than leaving a default lets an update turn off a
                            ' verification that was stored earlier.
                            itemC.ITC_DOUBLEVERIFIED = "N"
                        End If

                        If dtUsers IsNot Nothing AndAlso dtUsers.Rows.Count > 0 Then
                            drArray = dtUsers.Select("ItemCode= '" + itemC.IT_NO + "'", "")
                            If Not (drArray Is Nothing) AndAlso drArray.Count > 0 Then
                                itemC.ITC_DOUBLEVERIFYUSCODE = CType(drArray(0)("UserCode"), String)
                                itemC.ITD_DOUBLEVERIFYTIME = currentDateTime
                            Else
                                itemC.ITC_DOUBLEVERIFYUSCODE = Nothing
                                itemC.ITD_DOUBLEVERIFYTIME = Nothing
                            End If
                        End If


                        objInfusionTransfusionDto.InTransItem.Add(itemC)
                    End If
                Next
            End With

            Return objInfusionTransfusionBLL.Update_InTrans_Fusion(objInfusionTransfusionDto)
        Catch ex As Exception
            Dim objException As New GenFunction
            With objException
                .AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            End With
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Moves pending verifier rows from Session("dtUser") into dtUsers. Existing rows for the first
    ''' pending row's ItemCode are removed first, so the latest verification for an item replaces
    ''' the previous one. Both callers store a one-row table, so that first row's code covers the
    ''' whole table.
    ''' </summary>
    Private Sub InsertUsers()

        'Purpose : Insert An Collection of Authorized User to DT 

        Dim dt As DataTable = TryCast(Session("dtUser"), DataTable)
        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
            Dim dr As DataRow = Nothing
            Dim NewdtUsersRow As DataRow = Nothing
            Dim drArray() As Data.DataRow
            ' Removing rows for the same item before adding keeps dtUsers at one verifier row per
            ' item.
            drArray = dtUsers.Select("ItemCode='" & dt.Rows(0).Item("ItemCode") & "'")
            If Not (drArray Is Nothing) AndAlso drArray.Count > 0 Then
                For Each dr In drArray
                    dtUsers.Rows.Remove(dr)
                Next
            End If

            For Each dr In dt.Rows
                NewdtUsersRow = dtUsers.NewRow
                NewdtUsersRow.Item("ItemCode") = dr.Item("ItemCode")
                NewdtUsersRow.Item("UserCode") = dr.Item("UserCode")
                dtUsers.Rows.Add(NewdtUsersRow)
            Next
            ' The table lives in the session, so these changes carry over to later postbacks,
            ' where save and update read them back.
            dtUsers.AcceptChanges()
        End If

    End Sub

    ''' <summary>
    ''' Cancels the stored entry held in hdnDBCode for the Pt_No patient. On success it resets the
    ''' entry grid, clears the time boxes and returns the page state to I, and the history grid is
    ''' rebound at the same time. DisplayPreviousEntryView is queued on every path. MsgButton_Click
    ''' calls this after the confirmation started by the history grid's DeleteRow.
    ''' </summary>
    Private Function CancelMasterListEntry() As Boolean

        'Purpose : Cancel Selected Item

        Dim objGenFunc As New GenFunction
        Try
            Dim objInfusionTransfusionDto As New InfusionTransfusionDto
            Dim objInfusionTransfusionBLL As New InfusionTransfusionBLL

            objInfusionTransfusionDto.PT_NO = Request.QueryString("Pt_No").ToString()
            ' hdnDBCode was filled from the second part of the history row's command argument when
            ' the cancel was requested.
            objInfusionTransfusionDto.ITN_SLNO = hdnDBCode.Value.Trim
            If objInfusionTransfusionBLL.Cancel_InTrans_Fusion(objInfusionTransfusionDto) = True Then
                objGenFunc.RunScript(Me, "ShowError('Info','Entry Cancelled');", False)
                ' InitializeRepeater also rebinds the history grid, so the cancelled entry's new
                ' state shows straight away.
                InitializeRepeater()
                txt_StartTime.Value = ""
                txt_EndTime.Value = ""
                hdnPageState.Value = GenFunction.enumPageState.I.ToString
                objGenFunc.RunScript(Me, "DisplayPreviousEntryView();", False)
                Return True
            Else
                objGenFunc.RunScript(Me, "ShowError('Warning','Entry Cannot Be Cancelled');", False)
                objGenFunc.RunScript(Me, "DisplayPreviousEntryView();", False)
                Return False
            End If
        Catch ex As Exception
            objGenFunc.RunScript(Me, "ShowError('Warning','Error While Cancel Operation');", False)
            objGenFunc.RunScript(Me, "DisplayPreviousEntryView();", False)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Queues the client setup functions for Enter-key focus movement, the time pickers and the
    ''' table display. It is called at the end of every Page_Load, so they are queued on the first
    ''' load and on every postback.
    ''' </summary>
    Private Sub ClientScriptExecute()

        'Purpose : Execute Script in Client End - 

        Dim objGenFunc As New GenFunction
        objGenFunc.RunScript(Me, "keyCodeEnterFocusNext();", False)
        objGenFunc.RunScript(Me, "SetTimePicker();", False)
        objGenFunc.RunScript(Me, "SetDatatableDetails();", False)
    End Sub
#End Region

#Region "-   PAGE EVENTS -"
    ''' <summary>
    ''' On the first request only, this loads hospital settings, the patient header and both grids,
    ''' makes sure the verifier table has its columns, and works out the earliest date the
    ''' start-time picker may offer. The client setup scripts are queued on every request.
    ''' </summary>
    Protected Sub Page_Load(ByVal Sender As System.Object, ByVal e As EventArgs) Handles Me.Load

        Dim objGenFunc As New GenFunction
        Dim objHospitalSettingsDto As HospitalSettingsDto
        Dim objSettingsBLL As SettingsBLL
        Dim admitDate As Date

        If Not IsPostBack Then

            objHospitalSettingsDto = New HospitalSettingsDto
            objSettingsBLL = New SettingsBLL
            objHospitalSettingsDto = objSettingsBLL.GetHospitalSettings()

            ' Set Patient, Doctor, Admit Date, Bed type details
            LoadInPatientInfo()

            ' Initialize the Repeater
            InitializeRepeater()

            'Set client script functions
            objGenFunc.RunScript(Me, "SetTimePicker();", False)

            ' Precalculate min. start date for change date function in calendar functions

            If dtUsers.Columns.Count = 0 Then
                dtUsers.Columns.Add("ItemCode")
                dtUsers.Columns.Add("UserCode")
            End If

            ' This first value for admitDate comes from the request's AdmitDate; the date used in
            ' the calculation below is parsed from the patient record.
            objGenFunc.ConvertToDate(Request("AdmitDate"), admitDate, "dd/MM/yyyy")

            Dim objInPatientBLL As InPatientBLL
            objInPatientBLL = New InPatientBLL

            Dim dtPatientInfo As DataTable
            Dim admissionDate As String
            Dim StartDateTime As Date
            ' Request(...) looks the name up across the query string, form, cookies and server
            ' variables, so IpNo must be present in one of them.
            dtPatientInfo = objInPatientBLL.GetInPatientInfo(Request("IpNo").ToString.Trim)
            admissionDate = objGenFunc.GetDateString(CDate(dtPatientInfo.Rows(0).Item("AdmitDate")), "dd/MM/yyyy hh:mm:ss tt")

            objGenFunc.ConvertToDate(admissionDate, admitDate, "dd/MM/yyyy hh:mm:ss tt")
            ' The current time is truncated to whole seconds in the same way as in the save
            ' methods.
            objGenFunc.ConvertToDate(DateTime.Now.ToString("dd/MM/yyyy hh:mm:ss tt", System.Globalization.CultureInfo.InvariantCulture), StartDateTime, "dd/MM/yyyy hh:mm:ss tt")

            Dim diffStartDate As Double
            ' Hours elapsed since admission, as a fraction. For example, admission 30 hours and 30
            ' minutes ago gives 30.5.
            diffStartDate = StartDateTime.Subtract(admitDate).TotalHours

            ' With NursesBackDateEditInHours at 48, a patient admitted 30 hours ago may have
            ' entries back to the admission date. A patient admitted 100 hours ago is limited to
            ' the date of the moment 47 hours ago. Only the date part is kept, formatted month
            ' first with the invariant culture.
            If diffStartDate < objHospitalSettingsDto.NursesBackDateEditInHours Then
                hidMinStartDate.Value = admitDate.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture)
            Else
                ' Subtracting the setting and adding one moves back one hour less than the
                ' setting, for example 47 hours when the setting is 48.
                StartDateTime = StartDateTime.AddHours(-objHospitalSettingsDto.NursesBackDateEditInHours + 1)
                hidMinStartDate.Value = StartDateTime.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture)
            End If
        End If
        ClientScriptExecute()
    End Sub

    ''' <summary>
    ''' Handles add, edit, delete and clear for the entry grid. The grid's rows exist only as hidden
    ''' fields in each item and in the footer, so add and delete rebuild a DataTable from those
    ''' fields, change it and rebind. Edit and clear only copy values into or out of the footer.
    ''' There is no Try block, so a conversion error here reaches the page.
    ''' </summary>
    Protected Sub rptr_InfusionTransfustionEntry_ItemCommand(ByVal source As Object, ByVal e As System.Web.UI.WebControls.RepeaterCommandEventArgs) Handles rptr_InfusionTransfustionEntry.ItemCommand

        'Purpose : Add Row , Edit Row , Delete Row and Clear Text on Same Repeater

        Dim dt As New DataTable
        Dim objGenFunc As New GenFunction
        Dim RowSlno As Integer = 0
        Dim slnoItem As Integer = 0
        Dim dr As DataRow
        dt.Columns.Add("slno")
        dt.Columns.Add("ItemSlno")
        dt.Columns.Add("DbSerialNo")
        dt.Columns.Add("ItemCancel")
        dt.Columns.Add("ItemOrder")
        dt.Columns.Add("ItemCode")
        dt.Columns.Add("ItemName")
        dt.Columns.Add("qty")
        dt.Columns.Add("Remark")
        dt.Columns.Add("Verified")
        Dim drArray() As Data.DataRow

        Select Case e.CommandName
            Case GenFunction.enumListOperation.AddRow.ToString
                ' Added is cleared before validation and set to "Y" only after a successful
                ' rebind. SaveButton_Click requires "Y", so an add that fails validation during
                ' Save also stops the save.
                Me.ViewState("Added") = ""
                ' The footer item is the repeater's last child control; all footer fields are
                ' looked up through its first child.
                With rptr_InfusionTransfustionEntry.Controls(rptr_InfusionTransfustionEntry.Controls.Count - 1).Controls(0)
                    ' The item counts as blank only when both the chosen code and the typed
                    ' description are empty; And evaluates both sides.
                    If CType(.FindControl("hdn_FooterItemCode"), HtmlInputHidden).Value.Length = 0 And CType(.FindControl("txt_FooterItemDesc"), HtmlInputText).Value = "" Then
                        objGenFunc.RunScript(Me, "ShowError('Warning','Item cannot be blank');", False)
                        CType(.FindControl("txt_FooterItemDesc"), HtmlInputText).Focus()
                        objGenFunc.RunScript(Me, "ResetRepeaterItemEntry()", False)
                        ' When the footer item needs verification, the checkbox is shown again on
                        ' the client after the failed add.
                        If CType(.FindControl("hdn_FooterVerify"), HtmlInputHidden).Value = GenFunction.enumTextBoxVisible.Y.ToString Then
                            objGenFunc.RunScript(Me, " $('#rptr_InfusionTransfustionEntry_chk_FooterVarify').show();", False)
                        End If
                        Exit Sub
                    End If
                    ' The typed description must equal the one stored when an item was picked, so
                    ' editing the text after picking gives "Invalid Item".
                    If CType(.FindControl("txt_FooterItemDesc"), HtmlInputText).Value <> CType(.FindControl("hdn_FooterItemDesc"), HtmlInputHidden).Value Then
                        objGenFunc.RunScript(Me, "ShowError('Warning','Invalid Item');", False)
                        CType(.FindControl("txt_FooterItemDesc"), HtmlInputText).Focus()
                        objGenFunc.RunScript(Me, "ResetRepeaterItemEntry()", False)
                        If CType(.FindControl("hdn_FooterVerify"), HtmlInputHidden).Value = GenFunction.enumTextBoxVisible.Y.ToString Then
                            objGenFunc.RunScript(Me, " $('#rptr_InfusionTransfustionEntry_chk_FooterVarify').show();", False)
                        End If

                        Exit Sub
                    End If
                    ' Quantity is only checked for being non-empty here; its content is taken as
                    ' typed.
                    If CType(.FindControl("txt_FooterQty"), HtmlInputText).Value.Length <= 0 Then
                        objGenFunc.RunScript(Me, "ShowError('Warning','Quantity cannot be blank');", False)
                        CType(.FindControl("txt_FooterQty"), HtmlInputText).Focus()
                        objGenFunc.RunScript(Me, "ResetRepeaterItemEntry()", False)
                        If CType(.FindControl("hdn_FooterVerify"), HtmlInputHidden).Value = GenFunction.enumTextBoxVisible.Y.ToString Then
                            objGenFunc.RunScript(Me, " $('#rptr_InfusionTransfustionEntry_chk_FooterVarify').show();", False)
                        End If
                        Exit Sub
                    End If
                    ' For an item flagged Y, dtUsers must hold a verifier for that item code. The
                    ' first branch covers a table with rows but no match; the ElseIf covers an
                    ' empty table, because the getter never returns Nothing.
                    If CType(.FindControl("hdn_FooterVerify"), HtmlInputHidden).Value = GenFunction.enumTextBoxVisible.Y.ToString Then

                        If dtUsers IsNot Nothing AndAlso dtUsers.Rows.Count > 0 Then
                            drArray = dtUsers.Select("ItemCode= '" + CType(.FindControl("hdn_FooterItemCode"), HtmlInputHidden).Value + "'", "")
                            If drArray Is Nothing Or drArray.Count <= 0 Then
                                objGenFunc.RunScript(Me, "ShowError('Warning','Double verification required for selected item.');", False)
                                objGenFunc.RunScript(Me, " $('#rptr_InfusionTransfustionEntry_chk_FooterVarify').show();", False)
                                CType(.FindControl("chk_FooterVarify"), HtmlInputCheckBox).Focus()
                                ' The checkbox is unchecked so that the user must go through
                                ' verification again before the add can pass.
                                CType(.FindControl("chk_FooterVarify"), HtmlInputCheckBox).Checked = False
                                objGenFunc.RunScript(Me, "ResetRepeaterItemEntry()", False)
                                Exit Sub
                            End If
                        ElseIf dtUsers.Rows.Count = 0 Then
                            objGenFunc.RunScript(Me, "ShowError('Warning','Double verification required for selected item.');", False)
                            objGenFunc.RunScript(Me, " $('#rptr_InfusionTransfustionEntry_chk_FooterVarify').show();", False)
                            CType(.FindControl("chk_FooterVarify"), HtmlInputCheckBox).Focus()
                            CType(.FindControl("chk_FooterVarify"), HtmlInputCheckBox).Checked = False
                            objGenFunc.RunScript(Me, "ResetRepeaterItemEntry()", False)
                            Exit Sub
                        End If


                    End If
                End With

                With rptr_InfusionTransfustionEntry
                    ' Rebuilds the table from the rendered items. RowSlno counts only rows not
                    ' marked C, so with rows A, B (C) and D the numbers are 1, 1 and 2; the
                    ' cancelled row shares a number but is hidden when bound.
                    dt.Clear() ' Clear the DataTable Value
                    For i As Integer = 0 To rptr_InfusionTransfustionEntry.Items.Count - 1
                        dr = dt.NewRow
                        If CType(.Items(i).FindControl("hdnItemCancel"), HtmlInputHidden).Value <> GenFunction.enumItemCancel.C.ToString Then
                            RowSlno += 1
                        End If
                        dr("slno") = RowSlno
                        dr("ItemSlno") = CType(.Items(i).FindControl("hdnItemId"), HtmlInputHidden).Value
                        dr("DbSerialNo") = CType(.Items(i).FindControl("hdnDBSerialNo"), HtmlInputHidden).Value
                        dr("ItemCancel") = CType(.Items(i).FindControl("hdnItemCancel"), HtmlInputHidden).Value
                        dr("ItemOrder") = CType(.Items(i).FindControl("hdnItemOrder"), HtmlInputHidden).Value
                        dr("ItemCode") = CType(.Items(i).FindControl("hdnItemCode"), HtmlInputHidden).Value
                        dr("ItemName") = CType(.Items(i).FindControl("hdnItemName"), HtmlInputHidden).Value
                        dr("qty") = CType(.Items(i).FindControl("hdnQty"), HtmlInputHidden).Value
                        dr("Remark") = CType(.Items(i).FindControl("hdnRemark"), HtmlInputHidden).Value
                        dr("Verified") = CType(.Items(i).FindControl("hdnVerified"), HtmlInputHidden).Value
                        ' slnoItem ends up holding the last row's ItemSlno, and a new row takes
                        ' that value plus one. A hdnItemId that is not an integer throws here.
                        slnoItem = CType(dr("ItemSlno"), Integer)
                        dt.Rows.Add(dr)
                    Next
                End With

                With rptr_InfusionTransfustionEntry.Controls(rptr_InfusionTransfustionEntry.Controls.Count - 1).Controls(0)
                    ' There are three cases. A footer ItemSlno that matches an existing row means
                    ' that row is edited in place. Otherwise, if no row other than a C row has
                    ' this item code, a new row is made. Anything else is a duplicate and is
                    ' rejected.
                    If dt.Select("ItemSlno='" + CType(.FindControl("hdn_FooterItemSlno"), HtmlInputHidden).Value + "'").Count <> 0 Then
                        dr = dt.Select("ItemSlno='" + CType(.FindControl("hdn_FooterItemSlno"), HtmlInputHidden).Value + "'").FirstOrDefault
                    ElseIf dt.Select("ItemCode='" + CType(.FindControl("hdn_FooterItemCode"), HtmlInputHidden).Value + "' and ItemCancel <> 'C'").Count = 0 Then
                        dr = dt.NewRow
                        RowSlno += 1
                        ' DataTable column lookup falls back to a case-insensitive match, so
                        ' "SlNo" writes the "slno" column.
                        dr("SlNo") = RowSlno
                        ' With an empty grid slnoItem is 0, so the first item gets ItemSlno 1.
                        dr("ItemSlno") = slnoItem + 1
                    Else
                        objGenFunc.RunScript(Me, "ShowError('Warning','Item already added');", False)
                        CType(.FindControl("txt_FooterItemDesc"), HtmlInputText).Focus()
                        objGenFunc.RunScript(Me, "ResetRepeaterItemEntry()", False)
                        Exit Sub
                    End If
                    dr("DbSerialNo") = CType(.FindControl("hdn_FooterDbSerialNo"), HtmlInputHidden).Value
                    dr("ItemOrder") = CType(.FindControl("hdn_FooterItemOrder"), HtmlInputHidden).Value
                    dr("ItemCancel") = CType(.FindControl("hdn_FooterItemCancel"), HtmlInputHidden).Value
                    dr("ItemCode") = CType(.FindControl("hdn_FooterItemCode"), HtmlInputHidden).Value
                    dr("ItemName") = CType(.FindControl("txt_FooterItemDesc"), HtmlInputText).Value
                    dr("qty") = CType(.FindControl("txt_FooterQty"), HtmlInputText).Value
                    dr("Remark") = CType(.FindControl("txt_FooterRemarks"), HtmlTextArea).Value

                    ' Verified becomes "True" only when the item needs verification and the
                    ' checkbox is ticked; the earlier check has already made sure dtUsers holds a
                    ' verifier for it.
                    If CType(.FindControl("hdn_FooterVerify"), HtmlInputHidden).Value = GenFunction.enumTextBoxVisible.Y.ToString Then
                        If CType(.FindControl("chk_FooterVarify"), HtmlInputCheckBox).Checked = True Then
                            dr("Verified") = "True"
                        Else
                            dr("Verified") = "False"
                        End If
                    Else
                        dr("Verified") = "False"
                    End If

                    ' For a new row no row other than a C row has this code yet, so it is added.
                    ' For an edited row the filter finds the row itself, which is already in the
                    ' table, so it is not added a second time.
                    If dt.Select("ItemCode='" + CType(.FindControl("hdn_FooterItemCode"), HtmlInputHidden).Value + "'  and ItemCancel <> 'C'").Count = 0 Then
                        dt.Rows.Add(dr)
                    End If
                End With
                dt.AcceptChanges()
                rptr_InfusionTransfustionEntry.DataSource = dt
                rptr_InfusionTransfustionEntry.DataBind()
                ' Setting Added only after a rebind that succeeds is what lets a following save go
                ' ahead.
                Me.ViewState("Added") = "Y"

                rptr_InfusionTransfustionEntry.Controls(rptr_InfusionTransfustionEntry.Controls.Count - 1).Controls(0).FindControl("txt_FooterItemDesc").Focus()

            ' Copies the chosen row's hidden values into the footer fields. The next AddRow then
            ' finds the row through hdn_FooterItemSlno and updates it in place. The grid is not
            ' rebound here.
            Case GenFunction.enumListOperation.EditRow.ToString
                With rptr_InfusionTransfustionEntry
                    dt.Clear() ' Clear the DataTable Value
                    For i As Integer = 0 To rptr_InfusionTransfustionEntry.Items.Count - 1
                        If e.CommandArgument = CType(.Items(i).FindControl("hdnItemId"), HtmlInputHidden).Value Then
                            With rptr_InfusionTransfustionEntry.Controls(rptr_InfusionTransfustionEntry.Controls.Count - 1).Controls(0)
                                CType(.FindControl("hdn_FooterItemSlno"), HtmlInputHidden).Value = CType(rptr_InfusionTransfustionEntry.Items(i).FindControl("hdnItemId"), HtmlInputHidden).Value
                                CType(.FindControl("hdn_FooterDbSerialNo"), HtmlInputHidden).Value = CType(rptr_InfusionTransfustionEntry.Items(i).FindControl("hdnDBSerialNo"), HtmlInputHidden).Value
                                CType(.FindControl("hdn_FooterItemOrder"), HtmlInputHidden).Value = CType(rptr_InfusionTransfustionEntry.Items(i).FindControl("hdnItemOrder"), HtmlInputHidden).Value
                                CType(.FindControl("hdn_FooterItemCancel"), HtmlInputHidden).Value = CType(rptr_InfusionTransfustionEntry.Items(i).FindControl("hdnItemCancel"), HtmlInputHidden).Value
                                CType(.FindControl("hdn_FooterItemCode"), HtmlInputHidden).Value = CType(rptr_InfusionTransfustionEntry.Items(i).FindControl("hdnItemCode"), HtmlInputHidden).Value
                                CType(.FindControl("txt_FooterItemDesc"), HtmlInputText).Value = CType(rptr_InfusionTransfustionEntry.Items(i).FindControl("hdnItemName"), HtmlInputHidden).Value
                                CType(.FindControl("hdn_FooterItemDesc"), HtmlInputHidden).Value = CType(rptr_InfusionTransfustionEntry.Items(i).FindControl("hdnItemName"), HtmlInputHidden).Value
                                CType(.FindControl("txt_FooterQty"), HtmlInputText).Value = CType(rptr_InfusionTransfustionEntry.Items(i).FindControl("hdnQty"), HtmlInputHidden).Value
                                CType(.FindControl("txt_FooterRemarks"), HtmlTextArea).Value = CType(rptr_InfusionTransfustionEntry.Items(i).FindControl("hdnRemark"), HtmlInputHidden).Value

                                ' For a row that was verified, its stored verifier rows are
                                ' removed and the checkbox is shown unchecked, so saving an edited
                                ' verified item needs a fresh verification.
                                If CType(rptr_InfusionTransfustionEntry.Items(i).FindControl("hdnVerified"), HtmlInputHidden).Value = "True" Then

                                    If dtUsers IsNot Nothing AndAlso dtUsers.Rows.Count > 0 Then
                                        drArray = dtUsers.Select("ItemCode='" + CType(rptr_InfusionTransfustionEntry.Items(i).FindControl("hdnItemCode"), HtmlInputHidden).Value + "'")
                                        If Not (drArray Is Nothing) AndAlso drArray.Count > 0 Then
                                            For Each dr In drArray
                                                dtUsers.Rows.Remove(dr)
                                            Next
                                        End If
                                        dtUsers.AcceptChanges()
                                    End If
                                    objGenFunc.RunScript(Me, " $('#rptr_InfusionTransfustionEntry_chk_FooterVarify').show();", False)
                                    objGenFunc.RunScript(Me, " $('#rptr_InfusionTransfustionEntry_chk_FooterVarify').prop('checked',false);", False)

                                    CType(.FindControl("hdn_FooterVerify"), HtmlInputHidden).Value = IIf(CType(rptr_InfusionTransfustionEntry.Items(i).FindControl("hdnVerified"), HtmlInputHidden).Value = "True", GenFunction.enumTextBoxVisible.Y.ToString, GenFunction.enumTextBoxVisible.N.ToString)
                                    If CType(rptr_InfusionTransfustionEntry.Items(i).FindControl("hdnItemCancel"), HtmlInputHidden).Value = GenFunction.enumItemCancel.I.ToString Then
                                        objGenFunc.RunScript(Me, " $('#rptr_InfusionTransfustionEntry_chk_FooterVarify').prop('disabled',true);", False)
                                        objGenFunc.RunScript(Me, "$('#txtUserId').val('');", False)
                                    Else
                                        objGenFunc.RunScript(Me, " $('#rptr_InfusionTransfustionEntry_chk_FooterVarify').prop('disabled',false);", False)
                                    End If

                                End If
                                ' The footer flag is Y when the row was verified and N otherwise;
                                ' AddRow reads this flag to decide whether a verifier must be on
                                ' record.
                                CType(.FindControl("hdn_FooterVerify"), HtmlInputHidden).Value = IIf(CType(rptr_InfusionTransfustionEntry.Items(i).FindControl("hdnVerified"), HtmlInputHidden).Value = "True", GenFunction.enumTextBoxVisible.Y.ToString, GenFunction.enumTextBoxVisible.N.ToString)
                            End With
                        End If
                    Next
                End With
                rptr_InfusionTransfustionEntry.Controls(rptr_InfusionTransfustionEntry.Controls.Count - 1).Controls(0).FindControl("txt_FooterItemDesc").Focus()

            ' Rebuilds every row, numbering all of them including C rows, unlike AddRow. It marks
            ' the chosen row C, drops its verifiers and rebinds. The row stays in the grid, hidden
            ' by ItemDataBound, so an update can still send it as cancelled when it has an order.
            Case GenFunction.enumListOperation.DeleteRow.ToString
                With rptr_InfusionTransfustionEntry
                    dt.Clear() ' Clear the DataTable Value
                    For i As Integer = 0 To rptr_InfusionTransfustionEntry.Items.Count - 1
                        dr = dt.NewRow
                        RowSlno += 1
                        dr("slno") = RowSlno
                        dr("ItemSlno") = CType(.Items(i).FindControl("hdnItemId"), HtmlInputHidden).Value
                        dr("DbSerialNo") = CType(.Items(i).FindControl("hdnDBSerialNo"), HtmlInputHidden).Value
                        dr("ItemCancel") = CType(.Items(i).FindControl("hdnItemCancel"), HtmlInputHidden).Value
                        dr("ItemOrder") = CType(.Items(i).FindControl("hdnItemOrder"), HtmlInputHidden).Value
                        dr("ItemCode") = CType(.Items(i).FindControl("hdnItemCode"), HtmlInputHidden).Value
                        dr("ItemName") = CType(.Items(i).FindControl("hdnItemName"), HtmlInputHidden).Value
                        dr("qty") = CType(.Items(i).FindControl("hdnQty"), HtmlInputHidden).Value
                        dr("Remark") = CType(.Items(i).FindControl("hdnRemark"), HtmlInputHidden).Value
                        dr("Verified") = CType(.Items(i).FindControl("hdnVerified"), HtmlInputHidden).Value
                        ' Any pending verification in Session("dtUser") is discarded; this runs
                        ' once for each rebuilt row, with the same effect.
                        Session("dtUser") = ""
                        slnoItem = CType(dr("ItemSlno"), Integer)
                        dt.Rows.Add(dr)
                    Next
                End With

                ' The command argument must equal an existing row's ItemSlno; if no row matches,
                ' FirstOrDefault gives Nothing and the next line throws.
                dr = dt.Select("ItemSlno='" + e.CommandArgument.ToString & "'").FirstOrDefault
                dr("ItemCancel") = GenFunction.enumItemCancel.C.ToString
                ' Select returns a separate array, so rows can be removed from dtUsers while this
                ' loop runs.
                For Each drUser As DataRow In dtUsers.Select("ItemCode='" & dr("ItemCode") & "'")
                    dtUsers.Rows.Remove(drUser)
                Next
                dt.AcceptChanges()
                rptr_InfusionTransfustionEntry.DataSource = dt
                rptr_InfusionTransfustionEntry.DataBind()
                rptr_InfusionTransfustionEntry.Controls(rptr_InfusionTransfustionEntry.Controls.Count - 1).Controls(0).FindControl("txt_FooterItemDesc").Focus()

            ' Returns the footer to new-item defaults: no ItemSlno, DbSerialNo NIL, cancel flag I,
            ' and an empty verify flag and text fields.
            Case GenFunction.enumListOperation.ClearTxt.ToString
                With rptr_InfusionTransfustionEntry.Controls(rptr_InfusionTransfustionEntry.Controls.Count - 1).Controls(0)
                    CType(.FindControl("hdn_FooterItemSlno"), HtmlInputHidden).Value = ""
                    CType(.FindControl("hdn_FooterDbSerialNo"), HtmlInputHidden).Value = GenFunction.enumDefaultValue.NIL.ToString
                    CType(.FindControl("hdn_FooterItemOrder"), HtmlInputHidden).Value = ""
                    CType(.FindControl("hdn_FooterItemCancel"), HtmlInputHidden).Value = GenFunction.enumItemCancel.I.ToString
                    CType(.FindControl("hdn_FooterItemCode"), HtmlInputHidden).Value = ""
                    CType(.FindControl("hdn_FooterVerify"), HtmlInputHidden).Value = ""
                    CType(.FindControl("txt_FooterItemDesc"), HtmlInputText).Value = ""
                    CType(.FindControl("txt_FooterQty"), HtmlInputText).Value = ""
                    CType(.FindControl("txt_FooterRemarks"), HtmlTextArea).Value = ""
                End With
                rptr_InfusionTransfustionEntry.Controls(rptr_InfusionTransfustionEntry.Controls.Count - 1).Controls(0).FindControl("txt_FooterItemDesc").Focus()
        End Select

        ' Runs after every command that reaches the end; the early Exit Sub paths queue the same
        ' reset script themselves.
        objGenFunc.RunScript(Me, "ResetRepeaterItemEntry()", False)
    End Sub

    ''' <summary>
    ''' Hides rows marked C and hides the checkbox of rows whose Verified value is exactly "False".
    ''' The reset script is queued for every bound item, header and footer included.
    ''' </summary>
    Protected Sub rptr_InfusionTransfustionEntry_ItemDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.RepeaterItemEventArgs) Handles rptr_InfusionTransfustionEntry.ItemDataBound
        If e.Item.ItemType = ListItemType.Item Or e.Item.ItemType = ListItemType.AlternatingItem Then
            If CType(e.Item.FindControl("hdnItemCancel"), HtmlInputHidden).Value = GenFunction.enumItemCancel.C.ToString Then
                e.Item.Visible = False
            End If
            If CType(e.Item.FindControl("hdnVerified"), HtmlInputHidden).Value = "False" Then
                CType(e.Item.FindControl("chkVarify"), HtmlInputCheckBox).Visible = False
            End If
        End If
        Dim objGenFxn As New GenFunction
        objGenFxn.RunScript(Me, "ResetRepeaterItemEntry()", False)
    End Sub

    Protected Sub SaveButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btSave.Click
        ' Event Raised to alti to save data from page
        Dim objGenFxn As New GenFunction

        Dim btnAdd As ImageButton
        Dim commandArgs As CommandEventArgs
        Dim rptrCmdArgs As RepeaterCommandEventArgs


        With rptr_InfusionTransfustionEntry.Controls(rptr_InfusionTransfustionEntry.Controls.Count - 1).Controls(0)
            If CType(.FindControl("hdn_FooterItemCode"), HtmlInputHidden).Value <> "" Then
                btnAdd = CType(.FindControl("ImagebtnAdd"), ImageButton)
                ' The command name and argument are taken from the footer's add button, so the
                ' built command reaches the AddRow case exactly as a real click would.
                commandArgs = New CommandEventArgs(btnAdd.CommandName, btnAdd.CommandArgument)
                rptrCmdArgs = New RepeaterCommandEventArgs(rptr_InfusionTransfustionEntry.Controls(rptr_InfusionTransfustionEntry.Controls.Count - 1), btnAdd, commandArgs)
                rptr_InfusionTransfustionEntry_ItemCommand(btnAdd, rptrCmdArgs)
            Else
                ' Items.Count includes rows hidden as C, so a grid holding only deleted rows
                ' passes this check.
                If rptr_InfusionTransfustionEntry.Items.Count = 0 Then
                    objGenFxn.RunScript(Me, "ShowError('Warning','Item cannot be blank');", False)
                    Exit Sub
                End If
            End If
        End With

        If ValidatePage() Then
            ' Added is "Y" only after an AddRow that succeeded or after loading an entry for
            ' editing; if the AddRow run above failed validation, nothing is saved and its warning
            ' is the only message.
            If Me.ViewState("Added") = "Y" Then
                btSave.Enabled = True
                If hdnPageState.Value = GenFunction.enumPageState.I.ToString Then
                    If SaveDataFromPage() Then
                        ' These scripts run in order in the response, so the button ends up
                        ' enabled after the message is shown.
                        objGenFxn.RunScript(Me, "$('#btSave').attr('disabled','disabled');", False)
                        objGenFxn.RunScript(Me, "ShowError('Info','Data Saved');", False)
                        objGenFxn.RunScript(Me, "$('#btSave').removeAttr('disabled','disabled');", False)
                        InitializeRepeater()
                        txt_StartTime.Value = ""
                        txt_EndTime.Value = ""
                        txt_StartTime.Focus()
                        hdnPageState.Value = GenFunction.enumPageState.I.ToString
                        ' After an insert, both the pending and the recorded verifiers are
                        ' cleared, so the next entry starts with no verification on record.
                        Session("dtUser") = ""
                        dtUsers.Rows.Clear()
                    Else
                        objGenFxn.RunScript(Me, "$('#btSave').removeAttr('disabled','disabled');", False)
                        objGenFxn.RunScript(Me, "ShowError('Error','Error While Saved');", False)
                    End If

                ElseIf hdnPageState.Value = GenFunction.enumPageState.E.ToString Then
                    If UpdateDataFromPage() Then
                        objGenFxn.RunScript(Me, "$('#btSave').attr('disabled','disabled');", False)
                        objGenFxn.RunScript(Me, "ShowError('Info','Data Updated');", False)
                        objGenFxn.RunScript(Me, "$('#btSave').removeAttr('disabled','disabled');", False)
                        InitializeRepeater()
                        txt_StartTime.Value = ""
                        txt_EndTime.Value = ""
                        hdnPageState.Value = GenFunction.enumPageState.I.ToString
                    Else
                        objGenFxn.RunScript(Me, "$('#btSave').removeAttr('disabled','disabled');", False)
                        objGenFxn.RunScript(Me, "ShowError('Error','Error While Update');", False)
                    End If
                End If
            End If

            ' The dictionary panel is hidden whenever validation passed, whatever the outcome of
            ' the save.
            objGenFxn.RunScript(Me, "$('#divDictionary').hide();", True)
        End If
    End Sub

    ''' <summary>
    ''' EditRow loads a stored entry into the time boxes, doctor fields and entry grid, switches the
    ''' page state to E and rebuilds the verifier table from the stored rows. DeleteRow stores the
    ''' entry's name and id and asks for confirmation before MsgButton_Click does the cancel.
    ''' </summary>
    Protected Sub Rptr_InfusionTransfusionHistory_ItemCommand(ByVal source As Object, ByVal e As System.Web.UI.WebControls.RepeaterCommandEventArgs) Handles Rptr_InfusionTransfusionHistory.ItemCommand

        'Purpose : Edit Item , Delete Item from Database and Repeater

        Dim objInfusionTransfusionDto As New InfusionTransfusionDto
        Dim objInfusionTransfusionBLL As New InfusionTransfusionBLL
        Dim dtInfusionHistory As New DataTable
        Dim dtInfusionHistoryDetail As New DataTable
        Select Case e.CommandName
            Case GenFunction.enumListOperation.EditRow.ToString
                objInfusionTransfusionDto.ITN_SLNO = e.CommandArgument.ToString()
                hdnPageState.Value = GenFunction.enumPageState.E.ToString
                dtInfusionHistory = objInfusionTransfusionBLL.GetInfusionTransfusionHistory(objInfusionTransfusionDto)
                ' The history row's values are assigned straight to the inputs, so the time boxes
                ' show whatever text form the stored times convert to.
                txt_StartTime.Value = dtInfusionHistory.Rows(0)("itd_Starttime")
                txt_EndTime.Value = dtInfusionHistory.Rows(0)("itd_endtime")
                txt_doc.Value = dtInfusionHistory.Rows(0)("DOC_NAME")
                hdnDoCode.Value = dtInfusionHistory.Rows(0)("itc_Docode")
                ' Take Dic Value in Hidden value
                hdnDBCode.Value = objInfusionTransfusionDto.ITN_SLNO

                'Div side bar 
                dtInfusionHistoryDetail = objInfusionTransfusionBLL.GetInfusionTransfusionDetails(objInfusionTransfusionDto)
                ' The stored column names are renamed to the entry grid's names, so the same
                ' template and the rebuilds from hidden fields keep working. The result must also
                ' already have Verified and ITC_DOUBLEVERIFYUSCODE columns, which are read below.
                dtInfusionHistoryDetail.Columns("RowSlno").ColumnName = "slno"
                dtInfusionHistoryDetail.Columns("Indx").ColumnName = "ItemSlno"
                dtInfusionHistoryDetail.Columns("ITN_SLNO").ColumnName = "DbSerialNo"
                dtInfusionHistoryDetail.Columns("ITN_CANCEL").ColumnName = "ItemCancel"
                dtInfusionHistoryDetail.Columns("ITN_ORDER").ColumnName = "ItemOrder"
                dtInfusionHistoryDetail.Columns("IT_NO").ColumnName = "ItemCode"
                dtInfusionHistoryDetail.Columns("ITEM").ColumnName = "ItemName"
                dtInfusionHistoryDetail.Columns("ITN_QTY").ColumnName = "qty"
                dtInfusionHistoryDetail.Columns("ITC_REMARKS").ColumnName = "Remark"
                rptr_InfusionTransfustionEntry.DataSource = dtInfusionHistoryDetail
                rptr_InfusionTransfustionEntry.DataBind()
                ' Setting Added to "Y" lets the loaded entry be saved without a new row being
                ' added first.
                Me.ViewState("Added") = "Y"

                ' Each verified row with a stored verifier goes through InsertUsers as a one-row
                ' table, which replaces any rows for that item in dtUsers. Rows for other items
                ' that were already in dtUsers stay.
                For Each dr As DataRow In dtInfusionHistoryDetail.Rows
                    If dr("Verified") = "True" Then
                        If Not IsDBNull(dr("ITC_DOUBLEVERIFYUSCODE")) Then
                            Dim dtTempUser As New DataTable
                            dtTempUser.Columns.Add("ItemCode")
                            dtTempUser.Columns.Add("UserCode")
                            Dim newRow As DataRow = dtTempUser.NewRow()
                            newRow("ItemCode") = dr("ItemCode")
                            newRow("UserCode") = dr("ITC_DOUBLEVERIFYUSCODE")
                            dtTempUser.Rows.Add(newRow)
                            dtTempUser.AcceptChanges()
                            Session("dtUser") = dtTempUser
                            InsertUsers()
                        End If
                    End If
                Next

            Case GenFunction.enumListOperation.DeleteRow.ToString
                Dim objGenFxn As New GenFunction
                ' The command argument is expected as "name;id"; with fewer than two parts the
                ' second index throws.
                Dim strItemInfo As String() = e.CommandArgument.ToString.Split(";"c)
                hdnItemName.Value = strItemInfo(0).ToString
                hdnDBCode.Value = strItemInfo(1).ToString
                hdnActionState.Value = "CancelMasterEntry"
                ' The item name is JavaScript-encoded before it goes into the quoted prompt text.
                ' hdnActionState marks which action MsgButton_Click should run once the user
                ' confirms.
                objGenFxn.RunScript(Me, "UserMsgBox('Are you sure to cancel item(s) " & HttpUtility.JavaScriptStringEncode(hdnItemName.Value) & "... ?','Delete Entry')", False)
        End Select
    End Sub

    ''' <summary>
    ''' The message button is shared, and hdnActionState decides what it does; only the
    ''' "CancelMasterEntry" marker leads to a cancel.
    ''' </summary>
    Protected Sub MsgButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MsgButton.Click
        ' Event for Cancel Entry
        If hdnActionState.Value = "CancelMasterEntry" Then
            Call CancelMasterListEntry()
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Second-user verification. The credentials in the hidden fields are looked up with
    ''' GetUsersbyPage. The logged-in user may not verify their own entry. On success, a one-row
    ''' table pairing the footer item with the verifier goes into Session("dtUser") and is merged
    ''' into dtUsers. hidHasUser tells the client the outcome, "1" when stored and "0" on each
    ''' failure.
    ''' </summary>
    Protected Sub btnVerify_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnVerify.ServerClick
        Dim objGenFxn As New GenFunction
        Dim objUserProfileDto As New UserProfileDto
        Dim objUserProfileBLL As New UserProfileBLL
        Dim Usercode As String
        Usercode = CType(Session("UserCode"), String)

        Try

            If hdnUserName.Value <> "" Then

                ' An empty UserCode in the result means no match. An exception, for example a
                ' Nothing result, goes to Catch, which reports an invalid combination and clears
                ' the credential fields.
                objUserProfileDto = objUserProfileBLL.GetUsersbyPage(hdnUserName.Value, hdnPassword.Value)

                If objUserProfileDto.UserCode <> "" Then
                    ' Comparing with the session's user code stops the person making the entry
                    ' from also acting as its verifier.
                    If Usercode = objUserProfileDto.UserCode Then

                        objGenFxn.RunScript(Me, "ShowError('Warning','Loged In User cannot Authenticate');", False)
                        objGenFxn.RunScript(Me, " $('#txtUserId').val('');", False)
                        objGenFxn.RunScript(Me, " $('#txtPassword').val('');", False)
                        objGenFxn.RunScript(Me, " $('#hdnUserName').val('');", False)
                        objGenFxn.RunScript(Me, " $('#hdnPassword').val('');", False)
                        objGenFxn.RunScript(Me, " $('#txtUserId').focus();", False)
                        hidHasUser.Value = "0"
                        Exit Sub

                    End If

                    With rptr_InfusionTransfustionEntry.Controls(rptr_InfusionTransfustionEntry.Controls.Count - 1).Controls(0)
                        ' Without a footer item code no new row is stored, and InsertUsers works
                        ' from whatever Session("dtUser") already holds.
                        If CType(.FindControl("hdn_FooterItemCode"), HtmlInputHidden).Value.Length > 0 Then

                            Dim dt As DataTable = New DataTable()
                            dt.Columns.Add("ItemCode")
                            dt.Columns.Add("UserCode")
                            Dim newRow As DataRow = dt.NewRow()
                            newRow("ItemCode") = CType(.FindControl("hdn_FooterItemCode"), HtmlInputHidden).Value
                            newRow("UserCode") = objUserProfileDto.UserCode
                            dt.Rows.Add(newRow)
                            dt.AcceptChanges()
                            Session("dtUser") = dt
                            hidHasUser.Value = "1"
                        End If

                        Dim chkVarify As HtmlInputCheckBox
                        chkVarify = CType(.FindControl("chk_FooterVarify"), HtmlInputCheckBox)
                        chkVarify.Visible = True

                    End With

                    ' Merging replaces any earlier verifier for the same item, so verifying an
                    ' item twice keeps only the latest user.
                    InsertUsers()
                    objGenFxn.RunScript(Me, " $('#rptr_InfusionTransfustionEntry_chk_FooterVarify').show();", False)

                    objGenFxn.RunScript(Me, "ShowError('Info','User is Authentic, Double verification Completed');", False)
                    objGenFxn.RunScript(Me, " $('#divUserSelection').dialog('close'); ", False)

                Else
                    objGenFxn.RunScript(Me, "ShowError('Warning','Invalid userid and password combination');", False)
                    hidHasUser.Value = "0"
                    Exit Sub
                End If

            Else
                objGenFxn.RunScript(Me, "ShowError('Warning','Enter User');", False)
                hidHasUser.Value = "0"
            End If

            ' Reached after the "Enter User" warning and after success; the early Exit Sub paths
            ' skip it.
            objGenFxn.RunScript(Me, " $('#rptr_InfusionTransfustionEntry_chk_FooterVarify').show();", False)

        Catch ex As Exception
            objGenFxn.RunScript(Me, "ShowError('Warning','Invalid username and password combination');", False)
            With objGenFxn
                .AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            End With


            objGenFxn.RunScript(Me, " $('#txtUserId').val('');", False)
            objGenFxn.RunScript(Me, " $('#txtPassword').val('');", False)
            objGenFxn.RunScript(Me, " $('#hdnUserName').val('');", False)
            objGenFxn.RunScript(Me, " $('#hdnPassword').val('');", False)
            objGenFxn.RunScript(Me, " $('#txtUserId').focus();", False)
            hidHasUser.Value = "0"
        End Try
    End Sub


    Protected Sub btnClearBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClearBack.Click
        hdnPageState.Value = GenFunction.enumPageState.I.ToString
        InitializeRepeater()

    End Sub

End Class
