' Drives a radiology appointment screen with two repeaters, one for bookings still waiting and one
' for bookings marked arrived, for a chosen day with optional machine and radiologist filters.
' Every load path works out the day from the AppDt query value on first request, or from
' txtSelectedDate on postback. It then calls LoadWaitingList and LoadArrivedList, which fetch that
' day's rows, drop cancelled bookings, filter in memory and bind. hidCurDay carries the day to the
' waiting-list item handler, which hides arrival buttons for future days. CallPatientVisibility
' shows or hides call-patient cells from parameter settings, and two page methods answer client
' calls to call a patient or mark arrival.
Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.Core
Imports System.Web.Services
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Class Radiology_RadiologyAppointmentList
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Shared helper used for date parsing and formatting, registering client script and writing
    ''' the log file.
    ''' </summary>
    Private _genFun As New GenFunction

    Protected Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Dropdowns are filled only on the first request, so that view state keeps the user's
        ' selection across postbacks.
        If IsPostBack = False Then

            ' Both lists get "ALL" with value "0" at index 0, so on first load SelectedValue is
            ' "0" and the filter branch adds no machine or doctor condition.
            LoadMachines()
            LoadRadiologists()


            ' Without an AppDt query value, nothing is bound on first request and the date fields
            ' stay unset.
            If IsNothing(Request("AppDt")) = False Then
                Dim AppDate As Date = Nothing
                _genFun.ConvertToDate(Request("AppDt"), AppDate, "dd/MM/yyyy")

                ' hidCurDay must be set before the lists bind, because
                ' rptWaitingList_ItemDataBound reads it while DataBind runs.
                Me.hidCurDay.Value = New GenFunction().GetDateString(AppDate, "dd/MM/yyyy")
                ' txtSelectedDate keeps the dd/MM/yyyy form that later postbacks parse, while
                ' btnShowDate shows day, abbreviated month and year.
                Me.txtSelectedDate.Value = AppDate.ToString("dd/MM/yyyy")
                btnShowDate.Value = AppDate.ToString("dd MMM yyyy")

                LoadWaitingList(AppDate, cmbMachine.SelectedValue, Me.cmbRadiologist.SelectedValue)
                LoadArrivedList(AppDate, cmbMachine.SelectedValue, Me.cmbRadiologist.SelectedValue)

            End If

        Else

            Dim AppDate As Date = Nothing
            ' A first parse failure retries on the text after GetDateString has reformatted it to
            ' dd/MM/yyyy.
            If _genFun.ConvertToDate(txtSelectedDate.Value, AppDate, "dd/MM/yyyy") = False Then _genFun.ConvertToDate(_genFun.GetDateString(Me.txtSelectedDate.Value, "dd/MM/yyyy"), AppDate, "dd/MM/yyyy")
            Me.hidCurDay.Value = New GenFunction().GetDateString(AppDate, "dd/MM/yyyy")
            btnShowDate.Value = AppDate.ToString("dd MMM yyyy")
            ' Registers the client call that sets up the date pickers again on each postback
            ' render.
            _genFun.RunScript(Me, "SetDatepickers();", False)
            LoadWaitingList(AppDate, cmbMachine.SelectedValue, Me.cmbRadiologist.SelectedValue)
            LoadArrivedList(AppDate, cmbMachine.SelectedValue, Me.cmbRadiologist.SelectedValue)

        End If


        ' Settings are looked up with the HoCode and OutletCode session values, and CallMode goes
        ' to a hidden field for client script.
        Dim objBLL As New Cylaza.Mediware.CAS.Domain.RadiologyBLL
        Dim objDTO As New Cylaza.Mediware.CAS.Core.RadiologyParameterDTO
        objDTO = objBLL.GetRadiologyParameterSettings(Session("HoCode"), Session("OutletCode"))
        If IsNothing(objDTO) = False Then
            hidcallpatient.Value = objDTO.CallMode

        End If
        CallPatientVisibility()
    End Sub
    ''' <summary>
    ''' Registers a jQuery call that shows the .Tdcallpatient cells when CallPatient is "Y" and
    ''' hides them for any other value; when no settings DTO comes back, no script is registered.
    ''' </summary>
    Private Sub CallPatientVisibility()
        Dim objBLL As New Cylaza.Mediware.CAS.Domain.RadiologyBLL
        Dim objDTO As New Cylaza.Mediware.CAS.Core.RadiologyParameterDTO
        objDTO = objBLL.GetRadiologyParameterSettings(Session("HoCode"), Session("OutletCode"))
        If IsNothing(objDTO) = False Then
            If objDTO.CallPatient = "Y" Then
                _genFun.RunScript(Me, "$('.Tdcallpatient').show();", True)
            Else
                _genFun.RunScript(Me, "$('.Tdcallpatient').hide();", True)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Binds equipment names to cmbMachine with EQ_CODE values, which the list filters compare
    ''' against the EQ_CODE column.
    ''' </summary>
    Private Sub LoadMachines()

        Dim objBLL As New CssdBLL
        Dim dtMachines As New DataTable

        dtMachines = objBLL.GetMachines("R", "")
        cmbMachine.DataSource = dtMachines
        cmbMachine.DataTextField = "EQ_NAME"
        cmbMachine.DataValueField = "EQ_CODE"
        cmbMachine.DataBind()

        cmbMachine.Items.Insert(0, New System.Web.UI.WebControls.ListItem("ALL", "0"))

    End Sub

    ''' <summary>
    ''' Binds doctor names to cmbRadiologist with DO_CODE values, matched later against the DO_CODE
    ''' column.
    ''' </summary>
    Private Sub LoadRadiologists()

        Dim dtTable As New DataTable
        Dim objBLL As New CssdBLL

        dtTable = objBLL.GetDoctorsForRadiology("")

        cmbRadiologist.DataSource = dtTable
        cmbRadiologist.DataTextField = "DOC_NAME"
        cmbRadiologist.DataValueField = "DO_CODE"
        cmbRadiologist.DataBind()

        cmbRadiologist.Items.Insert(0, New System.Web.UI.WebControls.ListItem("ALL", "0"))

    End Sub

    ''' <summary>
    ''' Fetches the day's bookings for the session's HoCode with status code "W", keeps only
    ''' BOOK_CANCEL = 'N' rows, applies machine and doctor filters, and binds the result to
    ''' rptWaitingList.
    ''' </summary>
    Private Sub LoadWaitingList(ByVal AppDate As Date, Optional ByVal MachineCode As String = "", Optional ByVal Docode As String = "")
        Dim dtTable As New DataTable
        Dim dsettings As New HospitalSettingsDto
        Dim objSettings As New SettingsBLL
        ' WebImagePath from hospital settings is copied into every bound row so the repeater
        ' template can read it per item.
        dsettings = objSettings.GetHospitalSettings

        dtTable = New RadiologyBLL().GetWaitingPatientsForAppointment(AppDate, Session("HoCode"), "W")

        ' A Nothing result leaves the repeater's previous binding untouched.
        If IsNothing(dtTable) = False Then

            If dtTable.Rows.Count > 0 Then

                ' Both codes empty, as with the optional defaults, takes the unfiltered path.
                If MachineCode.Trim.Length = 0 And Docode.Trim.Length = 0 Then

                    Dim dt As New DataTable
                    ' Select runs twice, once to count and once to copy, because CopyToDataTable
                    ' needs at least one row to copy.
                    If dtTable.Select("[BOOK_CANCEL]='" & "N" & "'").Count > 0 Then
                        dt = dtTable.Select("[BOOK_CANCEL]='" & "N" & "'").CopyToDataTable()
                        ' PtImgPAth exists only on the copy, not on the table returned by
                        ' RadiologyBLL.
                        dt.Columns.Add("PtImgPAth")
                        For Each rw As DataRow In dt.Rows
                            rw("PtImgPAth") = dsettings.WebImagePath.ToString
                        Next

                    End If
                    If dt.Rows.Count > 0 Then
                        Me.rptWaitingList.DataSource = dt
                        Me.rptWaitingList.DataBind()
                    End If

                Else
                    ' Builds a DataTable.Select expression. For example, machine "0" and doctor
                    ' "D01" give [BOOK_CANCEL]='N' AND [DO_CODE]='D01', because "0" is the ALL
                    ' item and skips that column.
                    Dim sSearch As String = "[BOOK_CANCEL]='" & "N" & "'"

                    If MachineCode.ToString <> "0" Then
                        ' Doubling single quotes keeps the value a valid string literal inside the
                        ' Select expression, so O'B becomes 'O''B'.
                        sSearch = sSearch & " AND " & "[EQ_CODE]='" & MachineCode.Replace("'", "''") & "'"
                    End If
                    If Docode.ToString <> "0" Then
                        sSearch = sSearch & " AND " & "[DO_CODE]='" & Docode.Replace("'", "''") & "'"
                    End If
                    Dim dtApp As New DataTable
                    If dtTable.Select(sSearch).Count > 0 Then
                        dtApp = dtTable.Select(sSearch).CopyToDataTable()
                        dtApp.Columns.Add("PtImgPAth")
                        For Each rw As DataRow In dtApp.Rows
                            rw("PtImgPAth") = dsettings.WebImagePath.ToString
                        Next

                    End If
                    If dtApp.Rows.Count > 0 Then
                        Me.rptWaitingList.DataSource = dtApp
                        Me.rptWaitingList.DataBind()
                    Else
                        ' When nothing matches, binding an empty table clears rows left from an
                        ' earlier filter.
                        Me.rptWaitingList.DataSource = New DataTable
                        Me.rptWaitingList.DataBind()
                    End If

                End If

            Else
                ' A day with no bookings at all also clears the repeater.
                Me.rptWaitingList.DataSource = New DataTable
                Me.rptWaitingList.DataBind()

            End If

        End If
        CallPatientVisibility()

    End Sub

    ''' <summary>
    ''' Follows the same steps as LoadWaitingList, but asks for status code "A" and binds
    ''' rptArrived.
    ''' </summary>
    Private Sub LoadArrivedList(ByVal AppDate As Date, Optional ByVal MachineCode As String = "", Optional ByVal Docode As String = "")

        Dim dtTable As New DataTable
        Dim dsettings As New HospitalSettingsDto
        Dim objSettings As New SettingsBLL
        dsettings = objSettings.GetHospitalSettings

        ' Uses the same fetch as the waiting list, and only the status argument differs.
        dtTable = New RadiologyBLL().GetWaitingPatientsForAppointment(AppDate, Session("HoCode"), "A")

        If IsNothing(dtTable) = False Then

            If dtTable.Rows.Count > 0 Then

                If MachineCode.Trim.Length = 0 And Docode.Trim.Length = 0 Then

                    Dim dt As New DataTable
                    If dtTable.Select("[BOOK_CANCEL]='" & "N" & "'").Count > 0 Then
                        dt = dtTable.Select("[BOOK_CANCEL]='" & "N" & "'").CopyToDataTable()
                        dt.Columns.Add("PtImgPAth")
                        For Each rw As DataRow In dt.Rows
                            rw("PtImgPAth") = dsettings.WebImagePath.ToString
                        Next

                    End If
                    If dt.Rows.Count > 0 Then
                        Me.rptArrived.DataSource = dt
                        Me.rptArrived.DataBind()
                    End If

                Else

                    Dim sSearch As String = "[BOOK_CANCEL]='" & "N" & "'"

                    If MachineCode.ToString <> "0" Then
                        sSearch = sSearch & " AND " & "[EQ_CODE]='" & MachineCode.Replace("'", "''") & "'"
                    End If
                    If Docode.ToString <> "0" Then
                        sSearch = sSearch & " AND " & "[DO_CODE]='" & Docode.Replace("'", "''") & "'"
                    End If
                    Dim dtApp As New DataTable
                    If dtTable.Select(sSearch).Count > 0 Then
                        dtApp = dtTable.Select(sSearch).CopyToDataTable()
                        dtApp.Columns.Add("PtImgPAth")
                        For Each rw As DataRow In dtApp.Rows
                            rw("PtImgPAth") = dsettings.WebImagePath.ToString
                        Next

                    End If
                    If dtApp.Rows.Count > 0 Then
                        Me.rptArrived.DataSource = dtApp
                        Me.rptArrived.DataBind()
                    Else
                        Me.rptArrived.DataSource = New DataTable
                        Me.rptArrived.DataBind()
                    End If

                End If

            Else
                Me.rptArrived.DataSource = New DataTable
                Me.rptArrived.DataBind()

            End If

        End If
        CallPatientVisibility()
    End Sub

    ''' <summary>
    ''' Reloads both lists for the day in txtSelectedDate with the current dropdown selections.
    ''' </summary>
    Protected Sub btnrefresh_ServerClick(sender As Object, e As EventArgs) Handles btnrefresh.ServerClick
        Dim AppDate As Date = Nothing

        If _genFun.ConvertToDate(txtSelectedDate.Value, AppDate, "dd/MM/yyyy") = False Then _genFun.ConvertToDate(_genFun.GetDateString(Me.txtSelectedDate.Value, "dd/MM/yyyy"), AppDate, "dd/MM/yyyy")

        LoadWaitingList(AppDate, cmbMachine.SelectedValue, Me.cmbRadiologist.SelectedValue)
        LoadArrivedList(AppDate, cmbMachine.SelectedValue, Me.cmbRadiologist.SelectedValue)
        CallPatientVisibility()
    End Sub

    ''' <summary>
    ''' A machine change reparses the day and rebinds both lists with the new machine code and the
    ''' current doctor code.
    ''' </summary>
    Protected Sub cmbMachine_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbMachine.SelectedIndexChanged
        Dim AppDate As Date = Nothing
        If _genFun.ConvertToDate(txtSelectedDate.Value, AppDate, "dd/MM/yyyy") = False Then _genFun.ConvertToDate(_genFun.GetDateString(Me.txtSelectedDate.Value, "dd/MM/yyyy"), AppDate, "dd/MM/yyyy")
        LoadWaitingList(AppDate, cmbMachine.SelectedValue, Me.cmbRadiologist.SelectedValue)
        LoadArrivedList(AppDate, cmbMachine.SelectedValue, Me.cmbRadiologist.SelectedValue)
        CallPatientVisibility()
    End Sub

    ''' <summary>
    ''' A radiologist change rebinds both lists the same way, with the new doctor code.
    ''' </summary>
    Protected Sub cmbRadiologist_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbRadiologist.SelectedIndexChanged
        Dim AppDate As Date = Nothing

        If _genFun.ConvertToDate(txtSelectedDate.Value, AppDate, "dd/MM/yyyy") = False Then _genFun.ConvertToDate(_genFun.GetDateString(Me.txtSelectedDate.Value, "dd/MM/yyyy"), AppDate, "dd/MM/yyyy")
        LoadWaitingList(AppDate, cmbMachine.SelectedValue, Me.cmbRadiologist.SelectedValue)
        LoadArrivedList(AppDate, cmbMachine.SelectedValue, Me.cmbRadiologist.SelectedValue)
        CallPatientVisibility()
    End Sub
    ''' <summary>
    ''' Undoes an arrival for the booking number in hidMbkslno and rebinds both lists whether or not
    ''' the update succeeded.
    ''' </summary>
    Protected Sub btnunmarkArrival_ServerClick(sender As Object, e As EventArgs) Handles btnunmarkArrival.ServerClick
        Try
            Dim obj As New Cylaza.Mediware.CAS.Core.RadiologyDTO
            ' An empty hidden field skips the update and registers no message.
            If hidMbkslno.Value <> "" Then
                ' Val reads leading digits only, so "12x" gives 12 and non-numeric text gives 0.
                obj.BK_SlNo = Val(hidMbkslno.Value)
                Dim result As New Object


                result = New Cylaza.Mediware.CAS.Domain.RadiologyBLL().UnMarkArrival(obj)

                ' A non-Boolean result shows no message and reloads nothing.
                If (TypeOf (result) Is Boolean) Then
                    If (CBool(result)) = True Then
                        _genFun.RunScript(Me, "ShowError('" & "Info" & "','" & "Data Updated Successfully" & "');", False)
                        Dim AppDate As Date = Nothing
                        If _genFun.ConvertToDate(txtSelectedDate.Value, AppDate, "dd/MM/yyyy") = False Then _genFun.ConvertToDate(_genFun.GetDateString(Me.txtSelectedDate.Value, "dd/MM/yyyy"), AppDate, "dd/MM/yyyy")
                        LoadWaitingList(AppDate, cmbMachine.SelectedValue, Me.cmbRadiologist.SelectedValue)
                        LoadArrivedList(AppDate, cmbMachine.SelectedValue, Me.cmbRadiologist.SelectedValue)

                    Else
                        _genFun.RunScript(Me, "ShowError('" & "Error" & "','" & "Unable To Update Data " & "');", False)
                        Dim AppDate As Date = Nothing
                        If _genFun.ConvertToDate(txtSelectedDate.Value, AppDate, "dd/MM/yyyy") = False Then _genFun.ConvertToDate(_genFun.GetDateString(Me.txtSelectedDate.Value, "dd/MM/yyyy"), AppDate, "dd/MM/yyyy")
                        LoadWaitingList(AppDate, cmbMachine.SelectedValue, Me.cmbRadiologist.SelectedValue)
                        LoadArrivedList(AppDate, cmbMachine.SelectedValue, Me.cmbRadiologist.SelectedValue)

                    End If
                End If
            End If
            CallPatientVisibility()
        Catch ex As Exception
            ' The log entry holds the method name, the exception message and the raw request URL,
            ' and the user sees a generic error.
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            _genFun.RunScript(Me, "ShowError('" & "Error" & "','" & "Unable To Update Data " & "');", False)

        End Try
    End Sub

    ''' <summary>
    ''' Hides the btnArrive control on each data row when the day in hidCurDay is after today. For
    ''' example, tomorrow's list shows no arrival buttons, while today's and past days' lists keep
    ''' them.
    ''' </summary>
    Protected Sub rptWaitingList_ItemDataBound(sender As Object, e As RepeaterItemEventArgs) Handles rptWaitingList.ItemDataBound
        Dim AppDate As Date = Nothing
        _genFun.ConvertToDate(hidCurDay.Value, AppDate, "dd/MM/yyyy")
        ' Header and footer rows have no btnArrive, so only data rows are looked up.
        If (e.Item.ItemType = ListItemType.Item Or e.Item.ItemType = ListItemType.AlternatingItem) Then
            If AppDate > Date.Now.Date Then
                Dim btn As HtmlControls.HtmlGenericControl = CType(e.Item.FindControl("btnArrive"), HtmlControls.HtmlGenericControl)
                btn.Visible = False
            End If
        End If
        CallPatientVisibility()
    End Sub

    ''' <summary>
    ''' Shows the call button header and item cells only when the user's menu data for "RD" holds
    ''' exactly one row with CMENU_UNIQUEID = 'SHWCALLPAT'.
    ''' </summary>
    Protected Sub rptArrived_ItemDataBound(sender As Object, e As RepeaterItemEventArgs) Handles rptArrived.ItemDataBound
        Dim dtTable As DataTable
        ' The menu query runs once per repeater item, including header and footer.
        dtTable = New MenuBLL().GetUserMenuData(Session("HoCode"), Session("UserCode"), Session("UserName"), "RD", "S", "")
        ' The count must be exactly 1, so 0 or 2 matching rows both hide the cells.
        Dim UserMenu As Integer = dtTable.Select("[CMENU_UNIQUEID]='" & "SHWCALLPAT" & "'").Count

        If e.Item.ItemType = ListItemType.Header Then
            If UserMenu = 1 Then

                CType(e.Item.FindControl("tdheadBtn"), HtmlControls.HtmlTableCell).Visible = True
            Else
                CType(e.Item.FindControl("tdheadBtn"), HtmlControls.HtmlTableCell).Visible = False
            End If

        End If
        If (e.Item.ItemType = ListItemType.Item Or e.Item.ItemType = ListItemType.AlternatingItem) Then

            If UserMenu = 1 Then
                CType(e.Item.FindControl("tdItemBtn"), HtmlControls.HtmlTableCell).Visible = True
            Else
                CType(e.Item.FindControl("tdItemBtn"), HtmlControls.HtmlTableCell).Visible = False
            End If

        End If
        CallPatientVisibility()
    End Sub
    ''' <summary>
    ''' Page method called from client script; being Shared, it reaches session through
    ''' HttpContext.Current rather than the page.
    ''' </summary>
    <WebMethod()>
    Public Shared Function CallPatient(ByVal Ptid As String, ByVal EqCode As String, ByVal token As String) As String
        Try

            Dim objBll As New RadiologyBLL
            Dim IsSuccess As Boolean
            Dim RoomCode As Object

            Dim dsettingsvalue As New Cylaza.Mediware.CAS.Core.RadiologyParameterDTO

            If IsNothing(Web.HttpContext.Current.Session("UserCode")) Then
                Return "E"
            End If
            Dim UserCode As String = Web.HttpContext.Current.Session("UserCode")
            Dim sHcode As String = Web.HttpContext.Current.Session("HoCode")

            ' The room is looked up by HoCode and equipment code, and the first row's TRN_SLNO is
            ' passed on as the room code.
            Dim dtRoom As DataTable = objBll.GetRoom(sHcode, EqCode)

            If dtRoom.Rows.Count <= 0 Then
                Return "NO"
            End If
            RoomCode = dtRoom.Rows.Item(0)("TRN_SLNO")
            IsSuccess = objBll.TV_SavePatient(Ptid, EqCode, RoomCode, token)
            If IsSuccess = True Then
                Return "S"
            Else
                Return "F"
            End If

        Catch ex As Exception
            Return "F"
        Finally

        End Try
    End Function
    ''' <summary>
    ''' Marks the booking arrived with the next token of its day: "S" done, "F" failed, "E" without a
    ''' signed-in session.
    ''' </summary>
    <WebMethod()>
    Public Shared Function MarkArrival(ByVal BkSlno As String) As String
        ' Any exception, including one from parsing or the business layer, turns into "F" for the
        ' caller.
        Try
            If IsNothing(Web.HttpContext.Current.Session("UserCode")) Then
                Return "E"
            End If
            Dim obj As New Cylaza.Mediware.CAS.Core.RadiologyDTO
            ' Val turns non-numeric text into 0, which is passed to MarkArrival as the booking
            ' number.
            obj.BK_SlNo = Val(BkSlno)
            If New RadiologyBLL().MarkArrival(obj) = True Then
                Return "S"
            Else
                Return "F"
            End If
        Catch ex As Exception
            Return "F"
        End Try
    End Function
End Class
