Imports System.Data.SqlClient
Imports System.Text
Imports System.Web
Imports Cylaza.Sysatro.CAS.Domain
Imports Cylaza.Sysatro.CAS.Core
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls

Partial Public Class NS_DischargeTransferNote
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Shared helper used to run client-side scripts, format and parse dates, and write exceptions
    ''' to the log file.
    ''' </summary>
    Dim _genFun As New GenFunction
    ''' <summary>
    ''' "N" by default. Load_DischargeChecklist sets it to "E" when any checklist row has an
    ''' EntryDate, and SaveDetails passes it to the save call. It is a plain page field, so it is
    ''' recomputed on every request when the checklist is rebuilt.
    ''' </summary>
    Public PageMode As String = "N"

    Protected Sub Page_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        ' Header labels, review text and hidden IDs are filled only on the first request. On
        ' postbacks they are left as they are.
        If Not IsPostBack Then
            load_RevisitDate()
            LoadPatientInfo()
            hidPatientNo.Value = Request("Pt_No")
            hidIPNo.Value = Request("IpNo")
            hidDocCode.Value = Request("DoCode")
            hidAdmitDate.Value = Request("AdmitDate")
        End If
        ' Runs on every request, including postbacks. The dynamic checklist controls must exist
        ' again before btSave_Click, so SaveDetails can find them by ID and PageMode is set again.
        Load_DischargeChecklist()
        _genFun.RunScript(Me, " $('#divVitals').hide();", True)
    End Sub

    ''' <summary>
    ''' Fills lblRevisit from the first discharge summary row. It is left untouched when no row
    ''' comes back.
    ''' </summary>
    Private Sub load_RevisitDate()
        Dim objIPDBLL As New IPDischargeBLL
        Dim dtResult As DataTable
        Dim strRevisit As String = ""
        Dim strReviewUnit As String = ""

        dtResult = objIPDBLL.GetDischargeSummary(Request("Pt_no"), Request("IPNO"), 0, False)
        If dtResult IsNot Nothing AndAlso dtResult.Rows.Count > 0 Then
            ' The review date is written first. It is replaced below when a non-zero review
            ' interval exists.
            If Not IsDBNull(dtResult.Rows(0).Item("ReviewDate")) Then
                lblRevisit.InnerText = "Review Date : " & _genFun.GetDateString(CDate(dtResult.Rows(0).Item("ReviewDate")), "dd/MM/yyyy")
            End If
            ' A review interval of "0" or DBNull keeps the date text. Any other value overwrites
            ' it with an interval sentence.
            If Not IsDBNull(dtResult.Rows(0).Item("DSN_REVIEWDAYS")) AndAlso dtResult.Rows(0).Item("DSN_REVIEWDAYS").ToString <> "0" Then
                ' Type 0 gives Days, 1 gives Weeks, and anything else, DBNull included, gives
                ' Months. For example, DSN_REVIEWDAYS 2 with DSN_REVIEWTYPE 1 produces "Review
                ' after 2 Weeks".
                If Not IsDBNull(dtResult.Rows(0).Item("DSN_REVIEWTYPE")) AndAlso dtResult.Rows(0).Item("DSN_REVIEWTYPE").ToString = 0 Then
                    strReviewUnit = "Days"
                ElseIf Not IsDBNull(dtResult.Rows(0).Item("DSN_REVIEWTYPE")) AndAlso dtResult.Rows(0).Item("DSN_REVIEWTYPE").ToString = 1 Then
                    strReviewUnit = "Weeks"
                Else
                    strReviewUnit = "Months"
                End If
                If strReviewUnit <> "" Then strRevisit = "Review after " & dtResult.Rows(0).Item("DSN_REVIEWDAYS").ToString & " " & strReviewUnit
                lblRevisit.InnerText = strRevisit
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the checklist table one row per record for this IP number. Each row has a label cell
    ''' and an input cell, which holds either a radio list or a single checkbox.
    ''' </summary>
    Private Sub Load_DischargeChecklist()
        Dim objPreCathBLL As New PreCatherizationBLL
        Dim dt As DataTable
        Dim vallist() As String
        Dim tb As New HtmlTable
        tb.Attributes.Add("width", "100%")
        tb.Attributes.Add("height", "165px")
        tb.Attributes.Add("cellspacing", "")
        ' SaveDetails looks up the table by this ID, so the two must stay in step.
        tb.ID = "TabMastCathDetails"
        ' The table is added to the page only when this call returns rows. With none, SaveDetails
        ' finds no table and saves an empty detail list.
        dt = objPreCathBLL.GetProcedureDataForCath("D", Request("IPNO"))
        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
            For i As Integer = 0 To dt.Rows.Count - 1
                Dim row1 As New HtmlTableRow()
                row1.Attributes.Add("style", "background-color: #F7F7F7;")
                ' The row ID comes from the test description. The save path does not use it; it
                ' addresses controls by loop index instead.
                row1.ID = dt.Rows(i)("TestDet") 'Test Description
                Dim cell1 As New HtmlTableCell()
                cell1.Attributes.Add("style", "width: 50%;")
                cell1.InnerText = dt.Rows(i)("TestDet")
                row1.Controls.Add(cell1)

                cell1 = New HtmlTableCell()
                ' A non-null PCC_DESCVALUE means the item offers choices, which are rendered as
                ' radio buttons.
                If Not IsDBNull(dt.Rows(i)("PCC_DESCVALUE")) Then
                    Dim optionList As HtmlGenericControl = New HtmlGenericControl("ul")
                    optionList.ID = "ULelem_" + i.ToString
                    optionList.Attributes.Add("style", "list-style-type: none;padding-left:0px;line-height:20px;list-style-position: inside")

                    ' Options are separated by "|". A single value with no separator gives an
                    ' empty list, so no radio is rendered for that row.
                    vallist = dt.Rows(i)("PCC_DESCVALUE").ToString.Split("|")
                    If vallist.Length > 1 Then
                        For l As Integer = 0 To vallist.Length - 1
                            Dim childelem As HtmlGenericControl = New HtmlGenericControl("li")
                            childelem.Attributes.Add("style", "width:100%;list-style: none;")
                            Dim rdo As RadioButton = New RadioButton()

                            ' The ID is "chks_(i+l)_i". For example, row 2 with "Yes|No" gives
                            ' chks_2_2 and chks_3_2. SaveDetails rebuilds exactly this pattern
                            ' with its own indices.
                            rdo.ID = "chks_" + (i + l).ToString + "_" + i.ToString
                            rdo.CssClass = "checkclass"
                            ' There is one group per row, so only one option per row can be
                            ' checked.
                            rdo.GroupName = "chkGrp_" + i.ToString

                            rdo.Text = vallist(l)

                            ' Preselects the option that matches the saved DNCVALUE.
                            If vallist(l) = dt.Rows(i)("DNCVALUE").ToString Then  'DNCVALUE
                                rdo.Checked = True
                            Else
                                rdo.Checked = False
                            End If
                            childelem.Controls.Add(rdo)
                            optionList.Controls.Add(childelem)
                        Next
                    End If

                    cell1.Controls.Add(optionList)
                Else
                    ' Items without options replace the input cell with one holding a single
                    ' checkbox. The checkbox carries the description text, which is saved as the
                    ' value when it is ticked.
                    cell1 = New HtmlTableCell()
                    cell1.Attributes.Add("style", "width: 50%;")
                    Dim chk As New CheckBox()
                    chk.ID = "chks_" + i.ToString
                    chk.Text = dt.Rows(i)("TestDet")
                    chk.CssClass = "Crclass"

                    ' The checkbox is ticked when CHECKSTATUS is "Y". Any other value, or DBNull,
                    ' leaves it unticked.
                    If Not IsDBNull(dt.Rows(i)("CHECKSTATUS")) AndAlso dt.Rows(i)("CHECKSTATUS") = "Y" Then
                        chk.Checked = True
                    Else
                        chk.Checked = False
                    End If
                    cell1.Controls.Add(chk)

                    ' This runs for every checkbox row, so the last row with a bill number sets
                    ' the label.
                    If IsDBNull(dt.Rows(i)("BILLNO")) = False Then
                        lblBillNo.InnerHtml = "Bill No : " & dt.Rows(i)("BILLNO").ToString
                    End If


                    ' A saved entry date means a note already exists. It switches saving to edit
                    ' mode and shows the vitals button.
                    If IsDBNull(dt.Rows(i)("EntryDate")) = False Then
                        PageMode = "E"
                        ' The checkout date is filled only on first load, so a value the user
                        ' typed is not overwritten on postback. It uses the seconds format that
                        ' SaveDetails falls back to.
                        If IsDBNull(dt.Rows(i)("EntryDate")) = False AndAlso Not IsPostBack Then
                            TxtCheckoutDate.Value = _genFun.GetDateString(CDate(dt.Rows(i)("EntryDate")), "dd/MM/yyyy hh:mm:ss tt")
                        End If
                        _genFun.RunScript(Me, "$('#btnShowVitals').show();", True)
                    End If
                End If
                ' Each row carries its Slno in "HdnPCNSLNo_i". SaveDetails reads it back as
                ' PCN_SLNO.
                Dim hdn As New HiddenField()
                hdn.ID = "HdnPCNSLNo_" + i.ToString
                hdn.Value = dt.Rows(i)("Slno") 'PCN_SLNO
                cell1.Controls.Add(hdn)


                row1.Controls.Add(cell1)
                ' Rows are added in record order with no other child controls. SaveDetails relies
                ' on the row at Controls(i) holding controls suffixed with i.
                tb.Controls.Add(row1)
            Next

            Me.placeHoldCath.Controls.Add(tb)
        End If
    End Sub

    ''' <summary>
    ''' Fills the patient header, bed details and vitals repeaters. Any exception is logged and not
    ''' shown to the user.
    ''' </summary>
    Private Sub LoadPatientInfo()
        Dim objPtBLL As New PatientBLL
        Dim objIpBLL As New InPatientBLL


        Dim strGender As String = ""
        Dim strPtName As String
        Dim dtPtList As DataTable
        Dim dtIpList As DataTable
        Dim IpNo, PtNo As String
        Dim BedNumber, Roomtype, NursingStation As String
        Dim objDischargeTransNotesBLL As New DischargeTransNotesBll
        Dim dtVitals As DataTable

        PtNo = Request("Pt_No")
        IpNo = Request("IpNo")
        Try

            If PtNo.Length > 0 Then
                'get patient info
                dtPtList = objPtBLL.GetPatientById(PtNo, "IP", "", "", "")
                Div_Patient_ID.InnerText = PtNo
                ' The name is proper-cased here and HTML-encoded when it is written out, because
                ' the label is set through InnerHtml.
                strPtName = StrConv(dtPtList.Rows(0).Item("PTC_PTNAME"), VbStrConv.ProperCase)
                Div_IP_Number.InnerText = IpNo

                strGender = _genFun.GetGender(dtPtList.Rows(0).Item("PTC_SEX"))

                ' Builds the age suffix from the non-zero parts only. For example, with ages 45, 3
                ' and 0 and a gender text present, the result is "<gender> / 45Y 3M".
                If dtPtList.Rows(0).Item("PTN_YEARAGE") > 0 Then
                    If strGender <> "" Then strGender = strGender & " / "
                    strGender = strGender & dtPtList.Rows(0).Item("PTN_YEARAGE") & "Y"
                End If

                If dtPtList.Rows(0).Item("PTN_MONTHAGE") > 0 Then
                    If strGender <> "" Then strGender = strGender & " "
                    strGender = strGender & dtPtList.Rows(0).Item("PTN_MONTHAGE") & "M"
                End If

                If dtPtList.Rows(0).Item("PTN_DAYAGE") > 0 Then
                    If strGender <> "" Then strGender = strGender & " "
                    strGender = strGender & dtPtList.Rows(0).Item("PTN_DAYAGE") & "D"
                End If

                Div_Patient_Name.InnerHtml = HttpUtility.HtmlEncode(strPtName) & "&nbsp;,&nbsp;  <span>" & strGender & "</span>"
                ' A null LastVisitedDoctor leaves the label empty. Otherwise the name gets a "Dr.
                ' " prefix.
                div_Doctor.InnerText = IIf(IsDBNull(dtPtList.Rows(0).Item("LastVisitedDoctor")), "", "Dr. " & dtPtList.Rows(0).Item("LastVisitedDoctor"))

            End If
            If IpNo.Length > 0 Then
                dtIpList = objIpBLL.GetPatientBedInfoById(IpNo, "DT")
                If dtIpList.Rows.Count > 0 Then
                    NursingStation = dtIpList.Rows(0).Item("Nursing_Station")
                    Div_Nursing_Station.InnerText = NursingStation
                    BedNumber = dtIpList.Rows(0).Item("Bed_Number")
                    Div_Bed_Number.InnerText = BedNumber
                    Roomtype = dtIpList.Rows(0).Item("Room_Type")
                    Div_Room_Type.InnerText = Roomtype


                    ' A null room description shows as an empty label.
                    If Not IsDBNull(dtIpList.Rows(0).Item("RMC_DESC")) Then Div_Room.InnerText = dtIpList.Rows(0).Item("RMC_DESC") Else Div_Room.InnerText = ""
                    divLbl_AdmitDate.InnerHtml = _genFun.GetDateString(CDate(dtIpList.Rows(0).Item("Admission_Date")), "dd/MM/yyyy hh:mm:ss tt")
                End If
            End If

            dtVitals = objDischargeTransNotesBLL.LoadVitals(Request("IpNo"))
            If dtVitals IsNot Nothing Or dtVitals.Rows.Count > 0 Then
                ' The same vitals table feeds both repeaters.
                rptVitals1.DataSource = dtVitals
                rptVitals1.DataBind()
                rptVitals2.DataSource = dtVitals
                rptVitals2.DataBind()
            End If

        Catch ex As Exception
            _genFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    Protected Sub btSave_Click(sender As Object, e As EventArgs) Handles btSave.Click
        SaveDetails()
    End Sub

    ''' <summary>
    ''' Validates the checkout time, gathers one detail record per checklist row from the rebuilt
    ''' controls, and saves them together with the header DTO. PageMode decides between new and
    ''' edit.
    ''' </summary>
    Public Sub SaveDetails()
        Dim objDischargeTransNotesBLL As New DischargeTransNotesBll
        Dim objDischargeTranDet As DischargeTranNoteDet
        Dim objDischargeTranDetList As New List(Of DischargeTranNoteDet)
        Dim issave As Boolean
        Dim tb As HtmlTable
        Dim objDischargeDTO As New DischargeTranNotesDto
        Try
            objDischargeDTO.IP_NO = Request("IpNo")
            objDischargeDTO.DO_CODE = Request("DoCode")
            objDischargeDTO.US_CODE = Session("UserCode")
            objDischargeDTO.VITALENT = "Y"

            ' An empty checkout time stops the save before anything is collected.
            If TxtCheckoutDate.Value = "" Then
                _genFun.RunScript(Me, "ShowError('Warning','Please Enter Check Out Time');", True)
                Return
            Else

                ' The format without seconds is tried first. If it fails, the format with seconds
                ' is used, which is the format Load_DischargeChecklist writes into the box.
                If _genFun.ConvertToDate(TxtCheckoutDate.Value, objDischargeDTO.ACTUALCHECKOUT, "dd/MM/yyyy hh:mm tt") Then
                    _genFun.ConvertToDate(TxtCheckoutDate.Value, objDischargeDTO.ACTUALCHECKOUT, "dd/MM/yyyy hh:mm tt")
                Else
                    _genFun.ConvertToDate(TxtCheckoutDate.Value, objDischargeDTO.ACTUALCHECKOUT, "dd/MM/yyyy hh:mm:ss tt")
                End If
            End If

            tb = CType(placeHoldCath.FindControl("TabMastCathDetails"), HtmlTable)
            If Not IsNothing(tb) Then
                ' The index i must match the ID suffixes given in Load_DischargeChecklist, because
                ' both the hidden field and the radio list are found by it.
                For i As Integer = 0 To tb.Controls.Count - 1
                    objDischargeTranDet = New DischargeTranNoteDet
                    Dim hdn As HiddenField = CType(tb.Controls(i).FindControl("HdnPCNSLNo_" + i.ToString), HiddenField)
                    objDischargeTranDet.PCN_SLNO = hdn.Value

                    Dim optionList As Control = tb.Controls(i).FindControl("ULelem_" + i.ToString)
                    If optionList IsNot Nothing Then
                        For k As Integer = 0 To optionList.Controls.Count - 1
                            ' Rebuilds the ID "chks_(i+k)_i" to find the radio inside each li. A
                            ' checked radio supplies its text as the value and marks the row
                            ' verified.
                            Dim rdo As RadioButton = CType(optionList.Controls(k).FindControl("chks_" + (i + k).ToString + "_" + i.ToString), RadioButton)

                            If rdo.Checked Then
                                If k <= optionList.Controls.Count - 1 Then
                                    objDischargeTranDet.Values = rdo.Text
                                    objDischargeTranDet.Verify = "Y"
                                End If
                            End If
                        Next
                    End If
                    ' A checkbox row is looked up by "chks_i". A ticked box saves the description
                    ' text with Verify "Y". Unticked rows and rows with no selected radio keep
                    ' Values and Verify unset.
                    Dim chk As CheckBox = CType(placeHoldCath.FindControl("chks_" + i.ToString), CheckBox)
                    If chk IsNot Nothing Then
                        If chk.Checked Then
                            objDischargeTranDet.Values = chk.Text  'ParaDesc from DNParameter master
                            objDischargeTranDet.Verify = "Y"
                        End If
                    End If
                    ' Every row is added to the list whether or not it was answered, each stamped
                    ' with the session user code.
                    objDischargeTranDet.US_CODE = Session("UserCode")   'Add User Code 
                    objDischargeTranDetList.Add(objDischargeTranDet)
                Next
            End If

            objDischargeDTO.dischargeTranDetList = objDischargeTranDetList


            ' PageMode is "E" when any loaded row had an EntryDate and "N" otherwise.
            issave = objDischargeTransNotesBLL.SaveEditDischargeTransNotes(objDischargeDTO, PageMode)
            If issave Then
                ' On success the vitals button becomes available and the vitals panel stays
                ' hidden. On failure the button is hidden.
                _genFun.RunScript(Me, "ShowSuccess();", True)
                _genFun.RunScript(Me, "$('#btnShowVitals').show();", True)
                _genFun.RunScript(Me, " $('#divVitals').hide();", True)
            Else
                _genFun.RunScript(Me, "ShowError('Error','Failed to save Discharge Summary.');", True)
                _genFun.RunScript(Me, "$('#btnShowVitals').hide();", True)
                _genFun.RunScript(Me, " $('#divVitals').hide();", True)
            End If

        Catch ex As Exception

            ' Exceptions are logged with the method name and request URL, and the user sees a
            ' generic failure message.
            _genFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
            _genFun.RunScript(Me, "ShowError('Error','Failed to save discharge summary.');", True)
        Finally

        End Try
    End Sub

End Class
