Imports System.Data
Imports System.Web.UI.WebControls
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports Cylaza.Sysatro.CAS.Domain
Imports Cylaza.Sysatro.CAS.Core

Partial Class Theatre_ResourcesAssignments
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState
    ''' <summary>
    ''' Lets staff assign surgeons, anesthesiologists, scrub nurses and circulatory nurses to the
    ''' theatre booking named by the Tbslno request value, with one repeater for each group. The
    ''' first load binds empty column schemas, then BindRepeaters fills the groups from stored
    ''' assignments or, if there are none, from the surgery request. Each add or delete postback
    ''' rebuilds a DataTable from the posted repeater controls and rebinds it, so the rendered
    ''' repeaters carry the working list between requests. hdnDocID and hdnNurseID hold comma-joined
    ''' codes that each add and delete keeps in step with the rows. Saving gathers all four
    ''' repeaters into one list and goes ahead only when a chief surgeon is set who is not removed.
    ''' </summary>
    Dim _DtList As New DataTable

    ''' <summary>
    ''' Like _DtList, these schema tables are new for each page instance and are only filled with
    ''' columns by the matching FillRepeater method on first load.
    ''' </summary>
    Dim _DtListAns As New DataTable
    Dim _DtListScrubNr As New DataTable
    Dim _DtListCirNr As New DataTable
    ''' <summary>
    ''' Shared helper for every log entry and client script on this page. Each catch block logs the
    ''' method name, message and RawUrl through it and then carries on, so the user sees an error
    ''' only when a ShowError script is also queued.
    ''' </summary>
    Dim _genFun As New GenFunction


    ''' <summary>
    ''' Adds the seven surgeon columns to _DtList and binds the surgeon repeater to the table passed
    ''' in, or else to the empty _DtList. The empty binding means the repeater's first item, which
    ''' holds the add inputs read through Controls(0).Controls(0), exists before any surgeon is
    ''' listed. Columns.Add throws on a repeated name, so a second call on the same page instance
    ''' would go to the catch and only be logged.
    ''' </summary>
    Private Sub FillRepeater(Optional ByVal DtApList As DataTable = Nothing)
        Try
            _DtList.Columns.Add("DO_CODE")
            _DtList.Columns.Add("DOC_NAME")
            _DtList.Columns.Add("SPECIALITY")
            _DtList.Columns.Add("Priority")
            _DtList.Columns.Add("Removed")
            _DtList.Columns.Add("Saved")
            _DtList.Columns.Add("ResourcePriority")

            If Not DtApList Is Nothing Then
                rptResourceSurgeon.DataSource = DtApList
                rptResourceSurgeon.DataBind()
            Else
                rptResourceSurgeon.DataSource = _DtList
                rptResourceSurgeon.DataBind()
            End If
        Catch ex As Exception
            _genFun.AddToLogFile(("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message + " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl), ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as FillRepeater for the anesthesiologist repeater. The seven column names are
    ''' the same ones the anesthesiologist add and delete handlers rebuild, so every source bound to
    ''' this repeater has one shape.
    ''' </summary>
    Private Sub FillRepeaterAnesthesiologist(Optional ByVal DtApListAns As DataTable = Nothing)
        Try
            _DtListAns.Columns.Add("DO_CODE")
            _DtListAns.Columns.Add("DOC_NAME")
            _DtListAns.Columns.Add("SPECIALITY")
            _DtListAns.Columns.Add("Priority")
            _DtListAns.Columns.Add("Removed")
            _DtListAns.Columns.Add("Saved")
            _DtListAns.Columns.Add("ResourcePriority")

            If Not DtApListAns Is Nothing Then
                rptAnesthesiologist.DataSource = DtApListAns
                rptAnesthesiologist.DataBind()
            Else
                rptAnesthesiologist.DataSource = _DtListAns
                rptAnesthesiologist.DataBind()
            End If
        Catch ex As Exception
            _genFun.AddToLogFile(("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message + " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl), ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Scrub nurses use a smaller five-column schema keyed by nr_slno instead of DO_CODE, with no
    ''' SPECIALITY or ResourcePriority. Otherwise this binds the supplied table or the empty schema
    ''' in the same way as FillRepeater.
    ''' </summary>
    Private Sub FillRepeaterScrubNurses(Optional ByVal DtApListScrubNr As DataTable = Nothing)
        Try
            _DtListScrubNr.Columns.Add("nr_slno")
            _DtListScrubNr.Columns.Add("nr_name")
            _DtListScrubNr.Columns.Add("Priority")
            _DtListScrubNr.Columns.Add("Removed")
            _DtListScrubNr.Columns.Add("Saved")

            If Not DtApListScrubNr Is Nothing Then
                rptScrubNurses.DataSource = DtApListScrubNr
                rptScrubNurses.DataBind()
            Else
                rptScrubNurses.DataSource = _DtListScrubNr
                rptScrubNurses.DataBind()
            End If
        Catch ex As Exception
            _genFun.AddToLogFile(("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message + " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl), ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Circulatory-nurse twin of FillRepeaterScrubNurses, with the same five columns and the same
    ''' binding rule.
    ''' </summary>
    Private Sub FillRepeaterCirculatoryNurses(Optional ByVal DtApListCirNr As DataTable = Nothing)
        Try
            _DtListCirNr.Columns.Add("nr_slno")
            _DtListCirNr.Columns.Add("nr_name")
            _DtListCirNr.Columns.Add("Priority")
            _DtListCirNr.Columns.Add("Removed")
            _DtListCirNr.Columns.Add("Saved")

            If Not DtApListCirNr Is Nothing Then
                rptCirculatoryNurses.DataSource = DtApListCirNr
                rptCirculatoryNurses.DataBind()
            Else
                rptCirculatoryNurses.DataSource = _DtListCirNr
                rptCirculatoryNurses.DataBind()
            End If
        Catch ex As Exception
            _genFun.AddToLogFile(("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message + " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl), ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Turns every row of the four repeaters, hidden removed rows included, into a
    ''' ResourcesAssignmentDto tagged SR, AN, SN or CN, and passes the whole list to TheaterBLL in
    ''' one call. Doctor rows carry DocCode with an empty NurseSlNo and nurse rows the reverse.
    ''' Saved and Removed are sent as flags on each row instead of removed rows being filtered out
    ''' here.
    ''' </summary>
    Private Sub SaveResourcesAssignments()
        ' Set to 1 only by a surgeon row whose priority drop-down is CHEIFSURG and whose removed
        ' flag is 0. It gates the save below.
        Dim ChiefSurg As Integer = 0


        Dim DtList As List(Of ResourcesAssignmentDto) = New List(Of ResourcesAssignmentDto)
        Try
            Dim ResAssDetail As ResourcesAssignmentDto
            For RepeaterIndex As Integer = 0 To rptResourceSurgeon.Items.Count - 1
                ResAssDetail = New ResourcesAssignmentDto()

                ' Every DTO takes the booking number directly from the request, the same Tbslno
                ' the page was loaded with.
                ResAssDetail.TheatBookSlNo = Request("Tbslno")
                ResAssDetail.ResourceType = "SR"
                ResAssDetail.DocCode = CType(rptResourceSurgeon.Items(RepeaterIndex).FindControl("hdnSurDocCode"), HtmlInputHidden).Value
                ResAssDetail.NurseSlNo = String.Empty
                ResAssDetail.ResourcePriority = CType(rptResourceSurgeon.Items(RepeaterIndex).FindControl("DdlSurPriority"), System.Web.UI.WebControls.DropDownList).SelectedValue
                ' A removed chief surgeon does not count. With row A (CHEIFSURG, removed 1) and
                ' row B (NONE, removed 0), ChiefSurg stays 0 and nothing is saved. The hidden
                ' value is compared with 0 as a number, so it must hold a number.
                If CType(rptResourceSurgeon.Items(RepeaterIndex).FindControl("DdlSurPriority"), System.Web.UI.WebControls.DropDownList).SelectedValue = "CHEIFSURG" AndAlso CType(rptResourceSurgeon.Items(RepeaterIndex).FindControl("hidSurRemoved"), HtmlInputHidden).Value = 0 Then
                    ChiefSurg = 1
                End If
                ResAssDetail.PriorityOrder = CType(rptResourceSurgeon.Items(RepeaterIndex).FindControl("hdnSurPriority"), System.Web.UI.WebControls.HiddenField).Value
                ' UserCode and HoCode come from session for every row. CheckSession has already
                ' run in Page_Load, because Load comes before control events.
                ResAssDetail.UserCode = Session("UserCode")
                ResAssDetail.HoCode = Session("HoCode")
                ' IIf turns the hidden string into a Boolean through a numeric comparison: "0"
                ' gives False and "1" gives True. The same mapping is used for every group below.
                ResAssDetail.Saved = IIf(CType(rptResourceSurgeon.Items(RepeaterIndex).FindControl("hidSurSaved"), HtmlInputHidden).Value = 0, False, True)
                ResAssDetail.Removed = IIf(CType(rptResourceSurgeon.Items(RepeaterIndex).FindControl("hidSurRemoved"), HtmlInputHidden).Value = 0, False, True)
                DtList.Add(ResAssDetail)
            Next
            ' Anesthesiologists are collected the same way as surgeons but play no part in the
            ' chief-surgeon check.
            For RepeaterIndex As Integer = 0 To rptAnesthesiologist.Items.Count - 1
                ResAssDetail = New ResourcesAssignmentDto()

                ResAssDetail.TheatBookSlNo = Request("Tbslno")
                ResAssDetail.ResourceType = "AN"
                ResAssDetail.DocCode = CType(rptAnesthesiologist.Items(RepeaterIndex).FindControl("hdnAnsDocCode"), HtmlInputHidden).Value
                ResAssDetail.NurseSlNo = String.Empty
                ResAssDetail.PriorityOrder = CType(rptAnesthesiologist.Items(RepeaterIndex).FindControl("hdnAnsPriority"), System.Web.UI.WebControls.HiddenField).Value
                ResAssDetail.ResourcePriority = CType(rptAnesthesiologist.Items(RepeaterIndex).FindControl("DdlAnsPriority"), System.Web.UI.WebControls.DropDownList).SelectedValue
                ResAssDetail.UserCode = Session("UserCode")
                ResAssDetail.HoCode = Session("HoCode")
                ResAssDetail.Saved = IIf(CType(rptAnesthesiologist.Items(RepeaterIndex).FindControl("hidAnsSaved"), HtmlInputHidden).Value = 0, False, True)
                ResAssDetail.Removed = IIf(CType(rptAnesthesiologist.Items(RepeaterIndex).FindControl("hidAnsRemoved"), HtmlInputHidden).Value = 0, False, True)
                DtList.Add(ResAssDetail)
            Next
            ' Nurse rows leave DocCode empty and read no priority drop-down, so ResourcePriority
            ' is left unset on their DTOs.
            For RepeaterIndex As Integer = 0 To rptScrubNurses.Items.Count - 1
                ResAssDetail = New ResourcesAssignmentDto()

                ResAssDetail.TheatBookSlNo = Request("Tbslno")
                ResAssDetail.ResourceType = "SN"
                ResAssDetail.DocCode = String.Empty
                ResAssDetail.NurseSlNo = CType(rptScrubNurses.Items(RepeaterIndex).FindControl("hdnScrubNr_SlNo"), HtmlInputHidden).Value
                ResAssDetail.PriorityOrder = CType(rptScrubNurses.Items(RepeaterIndex).FindControl("hdnScrubPriority"), System.Web.UI.WebControls.HiddenField).Value
                ResAssDetail.UserCode = Session("UserCode")
                ResAssDetail.HoCode = Session("HoCode")
                ResAssDetail.Saved = IIf(CType(rptScrubNurses.Items(RepeaterIndex).FindControl("hidScrubNrSaved"), HtmlInputHidden).Value = 0, False, True)
                ResAssDetail.Removed = IIf(CType(rptScrubNurses.Items(RepeaterIndex).FindControl("hidScrubNrRemoved"), HtmlInputHidden).Value = 0, False, True)
                DtList.Add(ResAssDetail)
            Next
            ' Circulatory nurses are tagged CN and are otherwise built exactly like scrub nurses.
            For RepeaterIndex As Integer = 0 To rptCirculatoryNurses.Items.Count - 1
                ResAssDetail = New ResourcesAssignmentDto()

                ResAssDetail.TheatBookSlNo = Request("Tbslno")
                ResAssDetail.ResourceType = "CN"
                ResAssDetail.DocCode = String.Empty
                ResAssDetail.NurseSlNo = CType(rptCirculatoryNurses.Items(RepeaterIndex).FindControl("hdnCirNr_SlNo"), HtmlInputHidden).Value
                ResAssDetail.PriorityOrder = CType(rptCirculatoryNurses.Items(RepeaterIndex).FindControl("hdnCirNrPriority"), System.Web.UI.WebControls.HiddenField).Value
                ResAssDetail.UserCode = Session("UserCode")
                ResAssDetail.HoCode = Session("HoCode")
                ResAssDetail.Saved = IIf(CType(rptCirculatoryNurses.Items(RepeaterIndex).FindControl("hidCirNrSaved"), HtmlInputHidden).Value = 0, False, True)
                ResAssDetail.Removed = IIf(CType(rptCirculatoryNurses.Items(RepeaterIndex).FindControl("hidCirNrRemoved"), HtmlInputHidden).Value = 0, False, True)
                DtList.Add(ResAssDetail)
            Next
            ' WorkSheetDone starts as a plain Object, not a Boolean. So when the chief-surgeon
            ' check fails, neither the success message nor the error message below appears, only
            ' the warning.
            Dim WorkSheetDone As Object
            WorkSheetDone = New Object
            If ChiefSurg = 1 Then
                ' Only this call can turn WorkSheetDone into a Boolean.
                WorkSheetDone = New TheaterBLL().SaveResourcesAssignments(DtList)
            Else
                _genFun.RunScript(Me, "ShowError('Warning','Please select chief surgeon')", False)
                ' Moves focus to the first surgeon row's priority drop-down, addressed by its
                ' generated client id.
                _genFun.RunScript(Me, "$('#rptResourceSurgeon_DdlSurPriority_0').focus();", False)
            End If


            ' Checks for a Boolean returned by TheaterBLL: True rebinds and reports success, False
            ' reports an error, and any other return shows nothing.
            If TypeOf (WorkSheetDone) Is Boolean Then
                If CType(WorkSheetDone, Boolean) Then

                    ' Reloads the repeaters from the stored assignments so rows come back with
                    ' their saved state. BindRepeaters appends to hdnDocID and hdnNurseID without
                    ' clearing them first.
                    BindRepeaters()
                    _genFun.RunScript(Me, "ShowError('Info','Data Saved Successfully')", False)

                Else
                    _genFun.RunScript(Me, "ShowError('Error','There is an Error')", False)
                End If
            End If


        Catch ex As Exception
            _genFun.AddToLogFile(("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message + " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl), ex, "", "")
            _genFun.RunScript(Me, "ShowError('Error','There is an Error')", False)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the stored assignments for the booking and splits them by TBC_TYPE into the four
    ''' repeaters. When nothing is stored yet, it falls back to the surgery request's rows, which
    ''' fill only surgeons and anesthesiologists. A group with no rows keeps its current binding, so
    ''' on first load it keeps the empty schema from the FillRepeater methods. A null result from
    ''' either TheaterBLL call leaves everything unchanged.
    ''' </summary>
    Private Sub BindRepeaters()
        Dim dtRes As DataTable = New TheaterBLL().GetResourceAssignmentsByTb_Slno(Request("Tbslno"))
        If Not IsNothing(dtRes) Then
            If dtRes.Rows.Count > 0 Then
                ' Select with a filter returns the matching DataRows. CopyToDataTable copies them
                ' into a new table with the source's columns, and it is only called when Count is
                ' above zero because it throws on an empty set.
                Dim Sr = dtRes.Select("TBC_TYPE= 'SR' ")
                If Sr.Count > 0 Then
                    rptResourceSurgeon.DataSource = Sr.CopyToDataTable()
                    rptResourceSurgeon.DataBind()
                End If

                Dim An = dtRes.Select("TBC_TYPE= 'AN' ")
                If An.Count > 0 Then
                    rptAnesthesiologist.DataSource = An.CopyToDataTable()
                    rptAnesthesiologist.DataBind()
                End If

                ' Nurse groups are filled only from stored assignments, never from the surgery
                ' request.
                Dim sn = dtRes.Select("TBC_TYPE= 'SN' ")
                If sn.Count > 0 Then
                    rptScrubNurses.DataSource = sn.CopyToDataTable()
                    rptScrubNurses.DataBind()
                End If

                Dim cn = dtRes.Select("TBC_TYPE= 'CN' ")
                If cn.Count > 0 Then
                    rptCirculatoryNurses.DataSource = cn.CopyToDataTable()
                    rptCirculatoryNurses.DataBind()
                End If

                ' Builds the doctor code list that the add handlers extend. Starting from the "0"
                ' set in Page_Load, stored surgeon D1 and anesthesiologist D2 give "0,D1,D2".
                For Each row As DataRow In dtRes.Select("TBC_TYPE='SR' or TBC_TYPE='AN'")
                    hdnDocID.Value = hdnDocID.Value + "," + row("DO_CODE")
                Next

                ' Nurse serial numbers from both nurse groups are collected the same way into the
                ' single hdnNurseID list.
                For Each row As DataRow In dtRes.Select("TBC_TYPE='SN' or TBC_TYPE='CN'")
                    hdnNurseID.Value = hdnNurseID.Value + "," + row("nr_slno")
                Next


            Else
                ' Fallback for a booking with no stored assignments. The surgery request rows must
                ' have the same TBC_TYPE and DO_CODE columns as stored assignments for the filters
                ' below to work.
                Dim dt = New TheaterBLL().GetResourceAssignFromSurgeryRequestByTb_Slno(Request("Tbslno"))
                If Not IsNothing(dt) Then
                    If dt.Rows.Count > 0 Then
                        Dim Sr = dt.Select("TBC_TYPE= 'SR' ")
                        If Sr.Count > 0 Then
                            rptResourceSurgeon.DataSource = Sr.CopyToDataTable()
                            rptResourceSurgeon.DataBind()
                        End If

                        Dim An = dt.Select("TBC_TYPE= 'AN' ")
                        If An.Count > 0 Then
                            rptAnesthesiologist.DataSource = An.CopyToDataTable()
                            rptAnesthesiologist.DataBind()
                        End If

                        ' Only doctor codes are gathered in the fallback, so hdnNurseID keeps its
                        ' seed value.
                        For Each row As DataRow In dt.Select("TBC_TYPE='SR' or TBC_TYPE='AN'")
                            hdnDocID.Value = hdnDocID.Value + "," + row("DO_CODE")
                        Next

                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' The session check runs on every request before anything else. On first load only, the page
    ''' seeds both code lists, binds the empty schemas, adds stored or requested data on top, and
    ''' sets Save by completion state. Postbacks rely on the repeaters' posted state instead.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        _genFun.CheckSession()
        If Not IsPostBack Then

            ' Each code list starts with a 0 entry, so every appended code is preceded by a comma,
            ' and the delete regex depends on that comma.
            hdnDocID.Value = 0
            hdnNurseID.Value = 0


            ' The order matters: the empty schemas must be bound before BindRepeaters, which skips
            ' groups that have no data.
            FillRepeater()

            FillRepeaterAnesthesiologist()

            FillRepeaterScrubNurses()
            FillRepeaterCirculatoryNurses()
            BindRepeaters()

            ' Sets only the button's initial state; btnSave_Click checks again at click time.
            If (New TheaterBLL).IsSurgeryCompleted(Request("Tbslno")) Then
                btnSave.Enabled = False
            Else
                btnSave.Enabled = True
            End If
        End If

        ' Queued on every request, postbacks included, to put focus on the surgeon search box.
        _genFun.RunScript(Me, "$('#rptResourceSurgeon_txtSurgeon').focus();", True)

    End Sub

    ''' <summary>
    ''' Handles AddSurgeon and Delete from the surgeon repeater. Add rebuilds the whole list from
    ''' the posted controls, renumbers Priority by position and appends the chosen surgeon. Delete
    ''' shows a confirmation popup when the doctor has already approved, and otherwise removes the
    ''' surgeon at once.
    ''' </summary>
    Protected Sub rptResourceSurgeon_ItemCommand(ByVal source As Object, ByVal e As System.Web.UI.WebControls.RepeaterCommandEventArgs) Handles rptResourceSurgeon.ItemCommand
        ' Queued first so it is emitted even when a validation branch exits early.
        _genFun.RunScript(Me, "DrawPicker();", False)
        Dim DtListTmp As New DataTable
        Dim row As DataRow

        ' Cleared on every command, so only a Delete that raises the popup leaves a code behind
        ' for btnDelSurgeon_ServerClick.
        hdnResCode.Value = String.Empty

        Try
            DtListTmp.Columns.Add("DO_CODE")
            DtListTmp.Columns.Add("DOC_NAME")
            DtListTmp.Columns.Add("SPECIALITY")
            DtListTmp.Columns.Add("Priority")
            DtListTmp.Columns.Add("Removed")
            DtListTmp.Columns.Add("Saved")
            DtListTmp.Columns.Add("ResourcePriority")
            ' Made case-sensitive so the DO_CODE filters treat codes that differ only in letter
            ' case as different doctors.
            DtListTmp.CaseSensitive = True

            Select Case e.CommandName
                Case "AddSurgeon"

                    Dim rptItems As Repeater
                    ' The first child of the repeater's first control holds the add inputs.
                    ' FindControl from it resolves within that item, where hdnSurCode holds the
                    ' code for the surgeon entered in txtSurgeon.
                    Dim obj As Control = rptResourceSurgeon.Controls(0).Controls(0)

                    ' An empty code means no surgeon was chosen. The handler exits without
                    ' rebinding, leaving the repeater as it was posted.
                    If (CType(obj.FindControl("hdnSurCode"), HtmlInputHidden).Value = "") Then
                        _genFun.RunScript(Me, "ShowError('Warning','Surgeon Name Cannot be Blank');", False)
                        CType(obj.FindControl("txtSurgeon"), TextBox).Focus()

                        Exit Sub


                    End If
                    obj = Nothing
                    rptItems = rptResourceSurgeon
                    DtListTmp.Clear()

                    ' Rebuilds the list from each row in Items, including rows hidden because they
                    ' are removed. Priority is renumbered 1..n by position instead of keeping
                    ' hdnSurPriority.
                    For RepeaterIndex As Integer = 0 To rptResourceSurgeon.Items.Count - 1
                        row = DtListTmp.NewRow()
                        row.Item("DO_CODE") = CType(rptItems.Items(RepeaterIndex).FindControl("hdnSurDocCode"), HtmlInputHidden).Value
                        row.Item("DOC_NAME") = CType(rptItems.Items(RepeaterIndex).FindControl("lblSurgeonName"), Label).Text
                        row.Item("SPECIALITY") = CType(rptItems.Items(RepeaterIndex).FindControl("lblSurSpeciality"), Label).Text
                        row.Item("Removed") = CType(rptItems.Items(RepeaterIndex).FindControl("hidSurRemoved"), HtmlInputHidden).Value
                        row.Item("Saved") = CType(rptItems.Items(RepeaterIndex).FindControl("hidSurSaved"), HtmlInputHidden).Value
                        row.Item("Priority") = RepeaterIndex + 1
                        row.Item("ResourcePriority") = CType(rptItems.Items(RepeaterIndex).FindControl("DdlSurPriority"), System.Web.UI.WebControls.DropDownList).SelectedValue
                        DtListTmp.Rows.Add(row)
                    Next
                    rptItems = Nothing

                    obj = rptResourceSurgeon.Controls(0).Controls(0)

                    ' The new code is accepted when it is absent or when a removed copy of it
                    ' exists. Or is used, so both filters always run. With rows D1 (removed 0) and
                    ' D2 (removed 1), adding D2 appends a second D2 row, while adding D1 is
                    ' rejected with a warning.
                    If DtListTmp.Select("DO_CODE='" & CType(obj.FindControl("hdnSurCode"), HtmlInputHidden).Value _
                                        & "'").Count = 0 Or DtListTmp.Select( _
                                                                              "DO_CODE='" & CType(obj.FindControl("hdnSurCode"), HtmlInputHidden).Value & _
                                                                              "' and Removed=1").Count > 0 Then
                        ' The new code is also appended to hdnDocID before the row joins the
                        ' table.
                        row = DtListTmp.NewRow()
                        row.Item("DO_CODE") = CType(obj.FindControl("hdnSurCode"), HtmlInputHidden).Value
                        row.Item("DOC_NAME") = CType(obj.FindControl("txtSurgeon"), TextBox).Text
                        row.Item("SPECIALITY") = CType(obj.FindControl("hdnSurSpeciality"), HtmlInputHidden).Value
                        row.Item("Removed") = 0
                        row.Item("Saved") = 0
                        ' Counts the rebuilt rows before this one is added, so with three existing
                        ' rows the new surgeon gets Priority 4.
                        row.Item("Priority") = DtListTmp.Rows.Count + 1
                        ' New surgeons start at NONE, so a chief surgeon must still be chosen in a
                        ' drop-down before saving can succeed.
                        row.Item("ResourcePriority") = "NONE"

                        'ADDED TO AVOID DUPLICATION
                        hdnDocID.Value = hdnDocID.Value + "," + row("DO_CODE")
                        DtListTmp.Rows.Add(row)
                    Else
                        _genFun.RunScript(Me, "ShowError('Warning','Surgeon Already Added');", False)
                        CType(obj.FindControl("txtSurgeon"), TextBox).Focus()
                        Exit Sub
                    End If
                    obj = Nothing


                    ' Marks all rows unchanged before binding; the table exists only for this
                    ' rebind.
                    DtListTmp.AcceptChanges()
                    _genFun.RunScript(Me, "$('#rptResourceSurgeon_txtSurgeon').focus();", False)
                    rptResourceSurgeon.DataSource = DtListTmp
                    rptResourceSurgeon.DataBind()

            End Select

            ' A second Select on the same command. The command names differ, so at most one of the
            ' two blocks does anything.
            Select Case e.CommandName

                Case "Delete"
                    hdnResCode.Value = e.CommandArgument
                    ' Only the status "Y" goes through the popup; any other value, an empty one
                    ' included, deletes immediately.
                    Dim DoctorApprovedStatus As String = New TheaterBLL().GetDoctorApprovedStatus(Request("Tbslno"), e.CommandArgument, "SR")
                    If DoctorApprovedStatus = "Y" Then

                        ' The code stays in hdnResCode, so the popup's confirm button can finish
                        ' the delete on the next postback.
                        _genFun.RunScript(Me, "ShowPopup();", False)

                    Else

                        DeleteSurgeon(e.CommandArgument)

                    End If

            End Select
        Catch ex As Exception
            _genFun.AddToLogFile(("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message + " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl), ex, "", "")
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the surgeon list from the posted rows without the given code. A matching row that
    ''' is already saved is kept with Removed set to 1, so it stays in the repeater hidden and goes
    ''' to the save as removed. A matching unsaved row is dropped. Priority keeps each row's
    ''' hdnSurPriority, unlike the add path, which renumbers.
    ''' </summary>
    Sub DeleteSurgeon(ByVal resCode As String)

        Dim DtListTmp As New DataTable
        Dim row As DataRow
        Try
            DtListTmp.Columns.Add("DO_CODE")
            DtListTmp.Columns.Add("DOC_NAME")
            DtListTmp.Columns.Add("SPECIALITY")
            DtListTmp.Columns.Add("Priority")
            DtListTmp.Columns.Add("Removed")
            DtListTmp.Columns.Add("Saved")
            DtListTmp.Columns.Add("ResourcePriority")
            DtListTmp.CaseSensitive = True

            Dim rptItems As Repeater = rptResourceSurgeon

            DtListTmp.Clear()

            For RepeaterIndex As Integer = 0 To rptResourceSurgeon.Items.Count - 1

                ' Keep test: with row R1 (D1, saved 0) and row R2 (D2, saved 1), deleting D1 drops
                ' R1, and deleting D2 keeps R2 with Removed 1. The Saved value is compared as a
                ' number.
                If resCode <> CType(rptItems.Items(RepeaterIndex).FindControl("hdnSurDocCode"), HtmlInputHidden).Value Or CType(rptItems.Items(RepeaterIndex).FindControl("hidSurSaved"), HtmlInputHidden).Value = 1 Then

                    row = DtListTmp.NewRow()
                    row.Item("DOC_NAME") = CType(rptItems.Items(RepeaterIndex).FindControl("lblSurgeonName"), Label).Text
                    row.Item("SPECIALITY") = CType(rptItems.Items(RepeaterIndex).FindControl("lblSurSpeciality"), Label).Text
                    row.Item("DO_CODE") = CType(rptItems.Items(RepeaterIndex).FindControl("hdnSurDocCode"), HtmlInputHidden).Value
                    row.Item("Priority") = CType(rptItems.Items(RepeaterIndex).FindControl("hdnSurPriority"), System.Web.UI.WebControls.HiddenField).Value
                    row.Item("ResourcePriority") = CType(rptItems.Items(RepeaterIndex).FindControl("DdlSurPriority"), System.Web.UI.WebControls.DropDownList).SelectedValue

                    If resCode = CType(rptItems.Items(RepeaterIndex).FindControl("hdnSurDocCode"), HtmlInputHidden).Value Then
                        row.Item("Removed") = 1
                    Else
                        row.Item("Removed") = CType(rptItems.Items(RepeaterIndex).FindControl("hidSurRemoved"), HtmlInputHidden).Value
                    End If

                    row.Item("Saved") = CType(rptItems.Items(RepeaterIndex).FindControl("hidSurSaved"), HtmlInputHidden).Value
                    DtListTmp.Rows.Add(row)

                End If
                'ADDED TO AVOID DUPLICATION
                If hdnDocID.Value.IndexOf(resCode) > -1 Then
                    ' Removes every ",code" entry that ends at a comma or at the end of the
                    ' string. The lookahead protects longer codes that share a prefix, so deleting
                    ' D1 turns "0,D1,D12" into "0,D12". Escape keeps regex characters in a code
                    ' literal. Later passes of the loop find nothing left to remove, and with no
                    ' rows the loop never runs and the list is unchanged.
                    hdnDocID.Value = System.Text.RegularExpressions.Regex.Replace(hdnDocID.Value, "," + System.Text.RegularExpressions.Regex.Escape(resCode) + "(?=,|$)", "")
                End If
            Next
            rptItems = Nothing

            DtListTmp.AcceptChanges()
            rptResourceSurgeon.DataSource = DtListTmp
            rptResourceSurgeon.DataBind()
        Catch ex As Exception
            _genFun.AddToLogFile(("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message + " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl), ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Anesthesiologist counterpart of DeleteSurgeon, with the same keep rules and code-list
    ''' cleanup. It also returns focus to the anesthesiologist search box before rebinding.
    ''' </summary>
    Sub DeleteAnesthesiologist(ByVal resCode As String)

        Dim DtListTmp As New DataTable
        Dim row As DataRow
        Try
            DtListTmp.Columns.Add("DO_CODE")
            DtListTmp.Columns.Add("DOC_NAME")
            DtListTmp.Columns.Add("SPECIALITY")
            DtListTmp.Columns.Add("Priority")
            DtListTmp.Columns.Add("Removed")
            DtListTmp.Columns.Add("Saved")
            DtListTmp.Columns.Add("ResourcePriority")
            DtListTmp.CaseSensitive = True

            Dim rptItems As Repeater = rptAnesthesiologist

            DtListTmp.Clear()

            For RepeaterIndex As Integer = 0 To rptAnesthesiologist.Items.Count - 1

                If resCode <> CType(rptItems.Items(RepeaterIndex).FindControl("hdnAnsDocCode"), HtmlInputHidden).Value Or CType(rptItems.Items(RepeaterIndex).FindControl("hidAnsSaved"), HtmlInputHidden).Value = 1 Then

                    row = DtListTmp.NewRow()
                    row.Item("DOC_NAME") = CType(rptItems.Items(RepeaterIndex).FindControl("lblAnsName"), Label).Text
                    row.Item("SPECIALITY") = CType(rptItems.Items(RepeaterIndex).FindControl("lblAnsSpeciality"), Label).Text
                    row.Item("DO_CODE") = CType(rptItems.Items(RepeaterIndex).FindControl("hdnAnsDocCode"), HtmlInputHidden).Value
                    row.Item("Priority") = CType(rptItems.Items(RepeaterIndex).FindControl("hdnAnsPriority"), System.Web.UI.WebControls.HiddenField).Value
                    row.Item("ResourcePriority") = CType(rptItems.Items(RepeaterIndex).FindControl("DdlAnsPriority"), System.Web.UI.WebControls.DropDownList).SelectedValue

                    If resCode = CType(rptItems.Items(RepeaterIndex).FindControl("hdnAnsDocCode"), HtmlInputHidden).Value Then
                        row.Item("Removed") = 1
                    Else
                        row.Item("Removed") = CType(rptItems.Items(RepeaterIndex).FindControl("hidAnsRemoved"), HtmlInputHidden).Value
                    End If

                    row.Item("Saved") = CType(rptItems.Items(RepeaterIndex).FindControl("hidAnsSaved"), HtmlInputHidden).Value
                    DtListTmp.Rows.Add(row)

                End If

                'ADDED TO AVOID DUPLICATION
                If hdnDocID.Value.IndexOf(resCode) > -1 Then
                    hdnDocID.Value = System.Text.RegularExpressions.Regex.Replace(hdnDocID.Value, "," + System.Text.RegularExpressions.Regex.Escape(resCode) + "(?=,|$)", "")
                End If

            Next
            rptItems = Nothing

            DtListTmp.AcceptChanges()

            ' Sets server-side focus on the search box in the repeater's first item; the next line
            ' queues the matching client script.
            CType(rptAnesthesiologist.Controls(0).Controls(0).FindControl("txtAnesthesiologist"), TextBox).Focus()
            _genFun.RunScript(Me, "$('#rptAnesthesiologist_txtAnesthesiologist').focus();", False)
            rptAnesthesiologist.DataSource = DtListTmp
            rptAnesthesiologist.DataBind()
        Catch ex As Exception
            _genFun.AddToLogFile(("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message + " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl), ex, "", "")
        End Try
    End Sub


    ''' <summary>
    ''' Handles AddAns and DeleteAns in the same way the surgeon handler treats its commands.
    ''' Approval is checked for type AN, and the anesthesiologist confirmation popup is used.
    ''' </summary>
    Protected Sub rptAnesthesiologist_ItemCommand(ByVal source As Object, ByVal e As System.Web.UI.WebControls.RepeaterCommandEventArgs) Handles rptAnesthesiologist.ItemCommand
        _genFun.RunScript(Me, "DrawPicker();", False)
        Dim DtListTmp As New DataTable


        hdnResCode.Value = String.Empty

        Try

            Dim row As DataRow
            DtListTmp.Columns.Add("DO_CODE")
            DtListTmp.Columns.Add("DOC_NAME")
            DtListTmp.Columns.Add("SPECIALITY")
            DtListTmp.Columns.Add("Priority")
            DtListTmp.Columns.Add("Removed")
            DtListTmp.Columns.Add("Saved")
            DtListTmp.Columns.Add("ResourcePriority")
            DtListTmp.CaseSensitive = True
            Select Case e.CommandName
                Case "AddAns"
                    Dim rptItemsAns As Repeater
                    Dim obj As Control = rptAnesthesiologist.Controls(0).Controls(0)
                    If CType(obj.FindControl("hdnAnsCode"), HtmlInputHidden).Value = "" Then
                        _genFun.RunScript(Me, "ShowError('Warning','Anesthesiologist Name Cannot be Blank');", False)
                        CType(obj.FindControl("txtAnesthesiologist"), TextBox).Focus()
                        Exit Sub

                    End If
                    obj = Nothing
                    rptItemsAns = rptAnesthesiologist
                    DtListTmp.Clear()
                    For RepeaterIndex As Integer = 0 To rptAnesthesiologist.Items.Count - 1
                        row = DtListTmp.NewRow()
                        row.Item("DO_CODE") = CType(rptItemsAns.Items(RepeaterIndex).FindControl("hdnAnsDocCode"), HtmlInputHidden).Value
                        row.Item("DOC_NAME") = CType(rptItemsAns.Items(RepeaterIndex).FindControl("lblAnsName"), Label).Text
                        row.Item("SPECIALITY") = CType(rptItemsAns.Items(RepeaterIndex).FindControl("lblAnsSpeciality"), Label).Text
                        row.Item("Removed") = CType(rptItemsAns.Items(RepeaterIndex).FindControl("hidAnsRemoved"), HtmlInputHidden).Value
                        row.Item("Saved") = CType(rptItemsAns.Items(RepeaterIndex).FindControl("hidAnsSaved"), HtmlInputHidden).Value
                        ' Priority is renumbered by position, as in the surgeon add, and a new
                        ' entry gets Rows.Count + 1.
                        row.Item("Priority") = RepeaterIndex + 1
                        row.Item("ResourcePriority") = CType(rptItemsAns.Items(RepeaterIndex).FindControl("DdlAnsPriority"), System.Web.UI.WebControls.DropDownList).SelectedValue
                        DtListTmp.Rows.Add(row)
                    Next
                    rptItemsAns = Nothing
                    obj = rptAnesthesiologist.Controls(0).Controls(0)
                    ' Same acceptance rule as for surgeons: the code is absent, or a removed copy
                    ' of it already exists.
                    If DtListTmp.Select("DO_CODE='" & CType(obj.FindControl("hdnAnsCode"), HtmlInputHidden).Value _
                                        & "'").Count = 0 Or DtListTmp.Select( _
                                                                              "DO_CODE='" & CType(obj.FindControl("hdnAnsCode"), HtmlInputHidden).Value & "' and Removed=1").Count > 0 Then
                        row = DtListTmp.NewRow()
                        row.Item("DO_CODE") = CType(obj.FindControl("hdnAnsCode"), HtmlInputHidden).Value
                        row.Item("DOC_NAME") = CType(obj.FindControl("txtAnesthesiologist"), TextBox).Text
                        row.Item("SPECIALITY") = CType(obj.FindControl("hdnAnsSpeciality"), HtmlInputHidden).Value
                        row.Item("Removed") = 0
                        row.Item("Saved") = 0
                        row.Item("Priority") = DtListTmp.Rows.Count + 1
                        row.Item("ResourcePriority") = "NONE"
                        'ADDED TO AVOID DUPLICATION
                        hdnDocID.Value = hdnDocID.Value + "," + row("DO_CODE")
                        DtListTmp.Rows.Add(row)
                    Else
                        _genFun.RunScript(Me, "ShowError('Warning','Anesthesiologist Already Added');", False)
                        CType(obj.FindControl("txtAnesthesiologist"), TextBox).Focus()
                        Exit Sub
                    End If
                    obj = Nothing

                    DtListTmp.AcceptChanges()
                    CType(rptAnesthesiologist.Controls(0).Controls(0).FindControl("txtAnesthesiologist"), TextBox).Focus()
                    _genFun.RunScript(Me, "$('#rptAnesthesiologist_txtAnesthesiologist').focus();", False)
                    rptAnesthesiologist.DataSource = DtListTmp
                    rptAnesthesiologist.DataBind()

            End Select

            Select Case e.CommandName

                Case "DeleteAns"
                    ' Stored for btnDelAnesthetist_ServerClick in case the popup is raised.
                    hdnResCode.Value = e.CommandArgument
                    Dim DoctorApprovedStatus As String = New TheaterBLL().GetDoctorApprovedStatus(Request("Tbslno"), e.CommandArgument, "AN")
                    If DoctorApprovedStatus = "Y" Then

                        _genFun.RunScript(Me, "ShowPopupAnaesthesiologist();", False)

                    Else

                        DeleteAnesthesiologist(e.CommandArgument)

                    End If

            End Select
        Catch ex As Exception
            _genFun.AddToLogFile(("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message + " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl), ex, "", "")
        End Try
    End Sub


    ''' <summary>
    ''' Handles adding and removing scrub nurses. Unlike the doctor handlers, it removes with no
    ''' approval check and rebinds once, after both Select blocks. The early exits in the add branch
    ''' skip that rebind and leave the repeater as it was posted.
    ''' </summary>
    Protected Sub rptScrubNurses_ItemCommand(ByVal source As Object, ByVal e As System.Web.UI.WebControls.RepeaterCommandEventArgs) Handles rptScrubNurses.ItemCommand
        _genFun.RunScript(Me, "DrawPicker();", False)
        Dim DtListTmp As New DataTable
        Dim row As DataRow

        Try
            DtListTmp.Columns.Add("nr_slno")
            DtListTmp.Columns.Add("nr_name")
            DtListTmp.Columns.Add("Priority")
            DtListTmp.Columns.Add("Removed")
            DtListTmp.Columns.Add("Saved")

            DtListTmp.CaseSensitive = True

            Select Case e.CommandName
                Case "AddScrubNurse"


                    Dim obj As Control = rptScrubNurses.Controls(0).Controls(0)

                    ' hdnScrubNurseSlNo holds the serial number of the nurse entered in
                    ' txtScrubNurses; a blank value means none was chosen.
                    If CType(obj.FindControl("hdnScrubNurseSlNo"), HtmlInputHidden).Value = "" Then
                        _genFun.RunScript(Me, "ShowError('Warning','Nurse Name Cannot be Blank');", False)
                        CType(obj.FindControl("txtScrubNurses"), TextBox).Focus()
                        Exit Sub

                    End If

                    obj = Nothing

                    Dim rptItems As Repeater = rptScrubNurses
                    DtListTmp.Clear()

                    For RepeaterIndex As Integer = 0 To rptScrubNurses.Items.Count - 1


                        row = DtListTmp.NewRow()

                        row.Item("nr_slno") = CType(rptItems.Items(RepeaterIndex).FindControl("hdnScrubNr_SlNo"), HtmlInputHidden).Value
                        row.Item("nr_name") = CType(rptItems.Items(RepeaterIndex).FindControl("lblSrubNurseName"), Label).Text
                        row.Item("Removed") = CType(rptItems.Items(RepeaterIndex).FindControl("hidScrubNrRemoved"), HtmlInputHidden).Value
                        row.Item("Saved") = CType(rptItems.Items(RepeaterIndex).FindControl("hidScrubNrSaved"), HtmlInputHidden).Value
                        ' Rows are renumbered 1..n by position, and the new nurse below gets n+1.
                        row.Item("Priority") = RepeaterIndex + 1
                        DtListTmp.Rows.Add(row)


                    Next
                    rptItems = Nothing

                    obj = rptScrubNurses.Controls(0).Controls(0)
                    ' Duplicate rule keyed by nr_slno: the number is accepted when it is absent or
                    ' when a removed copy of it exists.
                    If DtListTmp.Select("nr_slno='" & CType(obj.FindControl("hdnScrubNurseSlNo"), HtmlInputHidden).Value _
                                        & "'").Count = 0 Or DtListTmp.Select( _
                                                                              "nr_slno='" & CType(obj.FindControl("hdnScrubNurseSlNo"), HtmlInputHidden).Value & "' and Removed=1").Count > 0 Then
                        row = DtListTmp.NewRow()
                        ' The number is also appended to hdnNurseID, the list shared with
                        ' circulatory nurses.
                        row.Item("nr_slno") = CType(obj.FindControl("hdnScrubNurseSlNo"), HtmlInputHidden).Value
                        row.Item("nr_name") = CType(obj.FindControl("txtScrubNurses"), TextBox).Text
                        row.Item("Priority") = DtListTmp.Rows.Count + 1
                        row.Item("Removed") = 0
                        row.Item("Saved") = 0
                        'ADDED TO AVOID DUPLICATION
                        hdnNurseID.Value = hdnNurseID.Value + "," + row("nr_slno")
                        DtListTmp.Rows.Add(row)

                    Else
                        _genFun.RunScript(Me, "ShowError('Warning','Nurse Already Added');", False)
                        CType(obj.FindControl("txtScrubNurses"), TextBox).Focus()
                        Exit Sub
                    End If
                    obj = Nothing


            End Select


            Select Case e.CommandName

                Case "DeleteScrubNr"
                    ' DeleteScrubNr starts from an empty DtListTmp because the add case did not
                    ' run for this command.
                    Dim rptItems As Repeater = rptScrubNurses
                    DtListTmp.Clear()
                    For RepeaterIndex As Integer = 0 To rptScrubNurses.Items.Count - 1
                        ' CommandArgument is an Object compared late-bound with the hidden serial
                        ' number. The keep rule matches DeleteSurgeon: rows with another number,
                        ' or rows already saved, stay, and the matching saved row is flagged
                        ' removed.
                        If e.CommandArgument <> CType(rptItems.Items(RepeaterIndex).FindControl("hdnScrubNr_SlNo"), HtmlInputHidden).Value Or CType(rptItems.Items(RepeaterIndex).FindControl("hidScrubNrSaved"), HtmlInputHidden).Value = 1 Then

                            row = DtListTmp.NewRow()
                            row.Item("nr_slno") = CType(rptItems.Items(RepeaterIndex).FindControl("hdnScrubNr_SlNo"), HtmlInputHidden).Value
                            row.Item("nr_name") = CType(rptItems.Items(RepeaterIndex).FindControl("lblSrubNurseName"), Label).Text
                            row.Item("Priority") = CType(rptItems.Items(RepeaterIndex).FindControl("hdnScrubPriority"), System.Web.UI.WebControls.HiddenField).Value
                            If (e.CommandArgument = CType(rptItems.Items(RepeaterIndex).FindControl("hdnScrubNr_SlNo"), HtmlInputHidden).Value) Then
                                row.Item("Removed") = 1
                            Else
                                row.Item("Removed") = CType(rptItems.Items(RepeaterIndex).FindControl("hidScrubNrRemoved"), HtmlInputHidden).Value
                            End If

                            row.Item("Saved") = CType(rptItems.Items(RepeaterIndex).FindControl("hidScrubNrSaved"), HtmlInputHidden).Value
                            DtListTmp.Rows.Add(row)
                        End If

                        If hdnNurseID.Value.IndexOf(e.CommandArgument) > -1 Then
                            ' Same regex cleanup as for the doctor list. Both nurse groups share
                            ' hdnNurseID, so deleting a number here also removes it when it was
                            ' added through the circulatory group.
                            hdnNurseID.Value = System.Text.RegularExpressions.Regex.Replace(hdnNurseID.Value, "," + System.Text.RegularExpressions.Regex.Escape(e.CommandArgument) + "(?=,|$)", "")
                        End If

                    Next
                    rptItems = Nothing

            End Select
            ' Reached by both commands, so the list built by whichever branch ran is bound here.
            DtListTmp.AcceptChanges()
            _genFun.RunScript(Me, "$('#rptScrubNurses_txtScrubNurses').focus();", False)
            rptScrubNurses.DataSource = DtListTmp
            rptScrubNurses.DataBind()
        Catch ex As Exception
            _genFun.AddToLogFile(("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message + " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl), ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Circulatory-nurse counterpart of rptScrubNurses_ItemCommand, handling AddCirNurse and
    ''' DeleteCirNr with the hdnCir and hidCirNr hidden fields.
    ''' </summary>
    Protected Sub rptCirculatoryNurses_ItemCommand(ByVal source As Object, ByVal e As System.Web.UI.WebControls.RepeaterCommandEventArgs) Handles rptCirculatoryNurses.ItemCommand
        _genFun.RunScript(Me, "DrawPicker();", False)
        Dim DtListTmp As New DataTable
        Dim row As DataRow

        Try


            DtListTmp.Columns.Add("nr_slno")
            DtListTmp.Columns.Add("nr_name")
            DtListTmp.Columns.Add("Priority")
            DtListTmp.Columns.Add("Removed")
            DtListTmp.Columns.Add("Saved")

            DtListTmp.CaseSensitive = True

            Select Case e.CommandName
                Case "AddCirNurse"


                    Dim obj As Control = rptCirculatoryNurses.Controls(0).Controls(0)

                    If CType(obj.FindControl("hdnCirNurseSlNo"), HtmlInputHidden).Value = "" Then
                        _genFun.RunScript(Me, "ShowError('Warning','Nurse Name Cannot be Blank');", False)
                        CType(obj.FindControl("txtCirculatoryNurses"), TextBox).Focus()
                        Exit Sub
                    End If

                    obj = Nothing

                    Dim rptItems As Repeater = rptCirculatoryNurses
                    DtListTmp.Clear()

                    For RepeaterIndex As Integer = 0 To rptCirculatoryNurses.Items.Count - 1


                        row = DtListTmp.NewRow()

                        row.Item("nr_slno") = CType(rptItems.Items(RepeaterIndex).FindControl("hdnCirNr_SlNo"), HtmlInputHidden).Value
                        row.Item("nr_name") = CType(rptItems.Items(RepeaterIndex).FindControl("lblCirNurseName"), Label).Text
                        row.Item("Removed") = CType(rptItems.Items(RepeaterIndex).FindControl("hidCirNrRemoved"), HtmlInputHidden).Value
                        row.Item("Saved") = CType(rptItems.Items(RepeaterIndex).FindControl("hidCirNrSaved"), HtmlInputHidden).Value
                        row.Item("Priority") = RepeaterIndex + 1
                        DtListTmp.Rows.Add(row)


                    Next
                    rptItems = Nothing

                    obj = rptCirculatoryNurses.Controls(0).Controls(0)
                    If DtListTmp.Select("nr_slno='" & CType(obj.FindControl("hdnCirNurseSlNo"), HtmlInputHidden).Value _
                                       & "'").Count = 0 Or DtListTmp.Select( _
                                                                             "nr_slno='" & CType(obj.FindControl("hdnCirNurseSlNo"), HtmlInputHidden).Value & "' and Removed=1").Count > 0 Then
                        row = DtListTmp.NewRow()
                        row.Item("nr_slno") = CType(obj.FindControl("hdnCirNurseSlNo"), HtmlInputHidden).Value
                        row.Item("nr_name") = CType(obj.FindControl("txtCirculatoryNurses"), TextBox).Text
                        row.Item("Removed") = 0
                        row.Item("Saved") = 0
                        ' The new nurse's Priority is the count of rebuilt rows plus one, for
                        ' example 4 after three existing rows.
                        row.Item("Priority") = DtListTmp.Rows.Count + 1
                        'ADDED TO AVOID DUPLICATION
                        hdnNurseID.Value = hdnNurseID.Value + "," + row("nr_slno")
                        DtListTmp.Rows.Add(row)

                    Else
                        _genFun.RunScript(Me, "ShowError('Warning','Nurse Already Added');", False)
                        CType(obj.FindControl("txtCirculatoryNurses"), TextBox).Focus()
                        Exit Sub
                    End If
                    obj = Nothing

            End Select


            Select Case e.CommandName

                Case "DeleteCirNr"
                    Dim rptItems As Repeater = rptCirculatoryNurses
                    DtListTmp.Clear()
                    For RepeaterIndex As Integer = 0 To rptCirculatoryNurses.Items.Count - 1
                        If e.CommandArgument <> CType(rptItems.Items(RepeaterIndex).FindControl("hdnCirNr_SlNo"), HtmlInputHidden).Value Or CType(rptItems.Items(RepeaterIndex).FindControl("hidCirNrSaved"), HtmlInputHidden).Value = 1 Then

                            row = DtListTmp.NewRow()
                            row.Item("nr_slno") = CType(rptItems.Items(RepeaterIndex).FindControl("hdnCirNr_SlNo"), HtmlInputHidden).Value
                            row.Item("nr_name") = CType(rptItems.Items(RepeaterIndex).FindControl("lblCirNurseName"), Label).Text
                            row.Item("Priority") = CType(rptItems.Items(RepeaterIndex).FindControl("hdnCirNrPriority"), System.Web.UI.WebControls.HiddenField).Value
                            If (e.CommandArgument = CType(rptItems.Items(RepeaterIndex).FindControl("hdnCirNr_SlNo"), HtmlInputHidden).Value) Then
                                row.Item("Removed") = 1
                            Else
                                row.Item("Removed") = CType(rptItems.Items(RepeaterIndex).FindControl("hidCirNrRemoved"), HtmlInputHidden).Value
                            End If

                            row.Item("Saved") = CType(rptItems.Items(RepeaterIndex).FindControl("hidCirNrSaved"), HtmlInputHidden).Value
                            DtListTmp.Rows.Add(row)

                        End If
                        'ADDED TO AVOID DUPLICATION
                        If hdnNurseID.Value.IndexOf(e.CommandArgument) > -1 Then
                            ' Removes the number from hdnNurseID, which also holds scrub nurse
                            ' numbers.
                            hdnNurseID.Value = System.Text.RegularExpressions.Regex.Replace(hdnNurseID.Value, "," + System.Text.RegularExpressions.Regex.Escape(e.CommandArgument) + "(?=,|$)", "")
                        End If

                    Next
                    rptItems = Nothing
            End Select

            DtListTmp.AcceptChanges()


            _genFun.RunScript(Me, "$('#rptCirculatoryNurses_txtCirculatoryNurses').focus();", False)
            rptCirculatoryNurses.DataSource = DtListTmp
            rptCirculatoryNurses.DataBind()
        Catch ex As Exception
            _genFun.AddToLogFile(("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message + " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl), ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Completion is checked again at click time because the page may have been loaded before the
    ''' surgery was completed. When it is complete, the button is disabled and nothing is saved.
    ''' </summary>
    Protected Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If (New TheaterBLL).IsSurgeryCompleted(Request("Tbslno")) Then
            btnSave.Enabled = False
            Exit Sub
        End If
        SaveResourcesAssignments()
    End Sub

    ''' <summary>
    ''' Hides rows flagged removed instead of dropping them, so they stay in Items, are posted back,
    ''' are rebuilt by the add and delete handlers, and are sent to the save. Only data items are
    ''' checked, because they carry hidSurRemoved. The value is compared with 1 as a number.
    ''' </summary>
    Protected Sub rptResourceSurgeon_ItemDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.RepeaterItemEventArgs) Handles rptResourceSurgeon.ItemDataBound
        If e.Item.ItemType = ListItemType.Item Or e.Item.ItemType = ListItemType.AlternatingItem Then
            If CType(e.Item.FindControl("hidSurRemoved"), HtmlInputHidden).Value = 1 Then
                e.Item.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same hiding rule for removed anesthesiologists.
    ''' </summary>
    Protected Sub rptAnesthesiologist_ItemDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.RepeaterItemEventArgs) Handles rptAnesthesiologist.ItemDataBound
        If e.Item.ItemType = ListItemType.Item Or e.Item.ItemType = ListItemType.AlternatingItem Then
            If CType(e.Item.FindControl("hidAnsRemoved"), HtmlInputHidden).Value = 1 Then
                e.Item.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same hiding rule for removed scrub nurses.
    ''' </summary>
    Protected Sub rptScrubNurses_ItemDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.RepeaterItemEventArgs) Handles rptScrubNurses.ItemDataBound
        If e.Item.ItemType = ListItemType.Item Or e.Item.ItemType = ListItemType.AlternatingItem Then
            If CType(e.Item.FindControl("hidScrubNrRemoved"), HtmlInputHidden).Value = 1 Then
                e.Item.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same hiding rule for removed circulatory nurses.
    ''' </summary>
    Protected Sub rptCirculatoryNurses_ItemDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.RepeaterItemEventArgs) Handles rptCirculatoryNurses.ItemDataBound
        If e.Item.ItemType = ListItemType.Item Or e.Item.ItemType = ListItemType.AlternatingItem Then
            If CType(e.Item.FindControl("hidCirNrRemoved"), HtmlInputHidden).Value = 1 Then
                e.Item.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Confirm button of the approved-surgeon popup. It completes the delete for the code the
    ''' Delete command left in hdnResCode, then closes the confirmation dialog.
    ''' </summary>
    Protected Sub btnDelSurgeon_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelSurgeon.ServerClick
        DeleteSurgeon(hdnResCode.Value)
        _genFun.RunScript(Me, " $('#divConfirmDelete').dialog('close');", False)
    End Sub

    ''' <summary>
    ''' Anesthesiologist counterpart, using the same hdnResCode and the same dialog element id.
    ''' </summary>
    Protected Sub btnDelAnesthetist_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelAnesthetist.ServerClick
        DeleteAnesthesiologist(hdnResCode.Value)
        _genFun.RunScript(Me, " $('#divConfirmDelete').dialog('close');", False)
    End Sub
End Class
