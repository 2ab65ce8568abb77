Imports System.Web.UI
Imports System
Imports System.Text
Imports System.CodeDom.Compiler
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Web.HttpServerUtility
Imports System.Web
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Web.WebPageTraceListener
Imports System.Web.HttpRequest
Imports System.Configuration.ConfigurationManager
Imports System.DateTime


Namespace ASP
''' <summary>
''' Page class for the discharge or transfer note. It builds the whole control tree in code,
''' inheriting the page fields and event handlers from NS_DischargeTransferNote.
''' </summary>
<System.Runtime.CompilerServices.CompilerGlobalScope()>
Public Class ns_dischargetransfernote_aspx
    Inherits Global.NS_DischargeTransferNote
    Implements System.Web.SessionState.IRequiresSessionState

    ''' <summary>
    ''' Shared by every instance of this page type in the application domain. It turns True only
    ''' after both shared fields below hold their values, so until then each new instance repeats
    ''' the loading step in the constructor.
    ''' </summary>
    Private Shared __initialized As Boolean
    ''' <summary>
    ''' Holds the page's static text block after the first instance reads it. FrameworkInitialize
    ''' hands it to SetStringResourcePointer on every request. Each
    ''' CreateResourceBasedLiteralControl and WriteUTF8ResourceString call then reads one (start,
    ''' length) slice of it, so the offsets used below only make sense against this one block.
    ''' </summary>
    Private Shared __stringResource As Object
    ''' <summary>
    ''' Holds the wrapped list of the markup file and its code file. FrameworkInitialize passes it
    ''' to AddWrappedFileDependencies on every request, so a change to either file can be detected
    ''' against the stored list.
    ''' </summary>
    Private Shared __fileDependencies As Object

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        ' The NS_DischargeTransferNote constructor runs first. Any field set up there exists
        ' before this constructor sets the path and the script timeout.
        MyBase.New()
        ' The page's app-relative path must match the first entry of the dependency list built
        ' below, because both name the same markup file.
        Me.AppRelativeVirtualPath = "~/NS/DischargeTransferNote.aspx"
        ' The resource and the dependency list are loaded once, by the first instance, and are
        ' then shared by every later instance through the Shared fields.
        If Not __initialized Then
            ' Read only in this branch, so later instances reuse the same object through the
            ' shared field rather than reading the block again.
            __stringResource = Me.ReadStringResource()
            ' In Visual Basic the bound in dependencies(1) is the upper index, so the array has
            ' two slots, 0 and 1, filled on the next two lines.
            Dim dependencies(1) As String
            dependencies(0) = "~/NS/DischargeTransferNote.aspx"
            dependencies(1) = "~/NS/DischargeTransferNote.aspx.vb"
            ' Converts the two virtual paths into the object form that AddWrappedFileDependencies
            ' expects. The result is stored once and reused by every later request.
            __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            ' Set last, after both shared fields are filled, so no instance sees the flag as True
            ' while a field is still unset.
            __initialized = True
        End If
        ' ScriptTimeout is in seconds: 30,000,000 s is about 347 days. ASP.NET applies it only
        ' when compilation debug is off.
        Me.Server.ScriptTimeout = 30000000
    End Sub

    ''' <summary>
    ''' Returning False means methods such as Page_Load are not bound by name. Handlers must be
    ''' attached with Handles clauses or AddHandler.
    ''' </summary>
    Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
        Get
            Return False
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlScriptManager1() As ScriptManager
        Dim ctrl As New ScriptManager()
        ' Storing the new control in the inherited field lets the base class reach it by name.
        ' Every builder below that assigns a Me field follows this order: create, store,
        ' configure, return.
        Me.ScriptManager1 = ctrl
        ' The ID must stay "ScriptManager1" for code in the base class or in the markup that looks
        ' the control up by this ID.
        ctrl.ID = "ScriptManager1"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlDiv_Patient_ID() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        ' The inherited Div_Patient_ID field is the only handle the base class has on this div. It
        ' is assigned here, while the UpdatePanel template is being instantiated, so it stays
        ' Nothing until that template is built.
        Me.Div_Patient_ID = ctrl
        ' Setting TemplateControl to the page makes relative paths inside the div resolve against
        ' this page, even though the div is created inside the UpdatePanel's template.
        ctrl.TemplateControl = Me
        ctrl.ID = "Div_Patient_ID"
        ' The style is written as a raw attribute. It is kept separately from any text or inner
        ' HTML assigned to the div later, so the bold style survives when the content changes.
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlDiv_Patient_Name() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        ' Same pattern as Div_Patient_ID: the div is stored in its page field, tied to the page as
        ' template control and given the bold style. Its content comes only from the base class.
        Me.Div_Patient_Name = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "Div_Patient_Name"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldiv_Doctor() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        ' The doctor div follows the same store-then-style pattern. Its ID keeps the lower-case
        ' "div_" prefix, and that exact spelling is what client script or FindControl must use.
        Me.div_Doctor = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "div_Doctor"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlDiv_IP_Number() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        ' The IP number div is reached through the Div_IP_Number field. Like the other info divs
        ' it renders empty unless text is assigned before rendering.
        Me.Div_IP_Number = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "Div_IP_Number"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldivLbl_AdmitDate() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        ' This div is named divLbl_AdmitDate. It differs from the hidden field hidAdmitDate built
        ' later in the form, which carries a value rather than visible text.
        Me.divLbl_AdmitDate = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "divLbl_AdmitDate"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlDiv_Nursing_Station() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        ' The nursing station div is built the same way as the other info divs. Its bold style
        ' applies to whatever text is put in it.
        Me.Div_Nursing_Station = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "Div_Nursing_Station"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlDiv_Room_Type() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        ' The room type div is stored in Div_Room_Type. The literal that follows it closes its
        ' cell and opens the "Room" label and value cells.
        Me.Div_Room_Type = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "Div_Room_Type"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlDiv_Room() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        ' The Div_Room field receives this div. The literal after it opens the "Bed" cells.
        Me.Div_Room = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "Div_Room"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlDiv_Bed_Number() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        ' The bed number div is the last of the nine info divs. The literal after it closes the
        ' row, the info table and its wrapping div.
        Me.Div_Bed_Number = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "Div_Bed_Number"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control2(ByVal __ctrl As Control)
        ' Casting the template container to IParserAccessor lets children be appended in order.
        ' Each AddParsedSubObject call appends one child, so the call order is the order in which
        ' they render.
        Dim parser As IParserAccessor = __ctrl
        ' Static markup is read from the shared string resource as (start, length) slices that
        ' follow one another through the page: 0 + 437 = 437 is the next start, 437 + 265 = 702
        ' the one after, and so on up to 10827 + 2916. These pairs must match the resource text
        ' exactly, or markup is cut in the wrong place.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 437, True))
        ' These divs are created empty. Their text has to be set through the page fields such as
        ' Div_Patient_ID and Div_Patient_Name.
        Dim patientId As HtmlGenericControl = Me.__BuildControlDiv_Patient_ID()
        ' Each info div sits between two pieces of literal markup. The piece after it closes the
        ' div's cell and opens the label cell and value cell of the next field.
        parser.AddParsedSubObject(patientId)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td>Patient Name" & vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                    "))
        Dim patientName As HtmlGenericControl = Me.__BuildControlDiv_Patient_Name()
        parser.AddParsedSubObject(patientName)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td>Doctor" & vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                    "))
        Dim doctor As HtmlGenericControl = Me.__BuildControldiv_Doctor()
        parser.AddParsedSubObject(doctor)
        ' This slice starts at 437, exactly where the first slice (0, 437) stopped, and supplies
        ' the markup between the doctor cell and the IP number cell.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(437, 265, True))
        Dim ipNumber As HtmlGenericControl = Me.__BuildControlDiv_IP_Number()
        parser.AddParsedSubObject(ipNumber)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td>Admission Date" & vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                    "))
        Dim admitDate As HtmlGenericControl = Me.__BuildControldivLbl_AdmitDate()
        parser.AddParsedSubObject(admitDate)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & vbCrLf & "                                <td>Nursing Station" & vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                    "))
        Dim nursingStation As HtmlGenericControl = Me.__BuildControlDiv_Nursing_Station()
        parser.AddParsedSubObject(nursingStation)
        ' 437 + 265 = 702, so this slice picks up where the previous one stopped. 702 + 341 =
        ' 1043, which is where the rptVitals1 header slice begins.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(702, 341, True))
        Dim roomType As HtmlGenericControl = Me.__BuildControlDiv_Room_Type()
        parser.AddParsedSubObject(roomType)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & vbCrLf & "                                <td>Room" & vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                    "))
        Dim room As HtmlGenericControl = Me.__BuildControlDiv_Room()
        parser.AddParsedSubObject(room)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td>Bed" & vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                    "))
        Dim bedNumber As HtmlGenericControl = Me.__BuildControlDiv_Bed_Number()
        parser.AddParsedSubObject(bedNumber)
        ' The literal closes the row, the table and its wrapping div, so the info table is
        ' complete within the UpdatePanel template.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & vbCrLf & "                            </tr>" & vbCrLf & "                        </table>" & vbCrLf & vbCrLf & "                    </div>" & vbCrLf & vbCrLf & vbCrLf & "                "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlUpdatePanel1() As UpdatePanel
        Dim ctrl As New UpdatePanel()
        ' UpdatePanel1 is stored before its template is assigned. The template's controls are
        ' created only when the panel instantiates it, not in this function.
        Me.UpdatePanel1 = ctrl
        ' The info table lives in this panel's template, so an asynchronous postback from inside
        ' the panel redraws only this part of the page.
        ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control2))
        ' With its ID set, the panel can be named as a trigger or target by client script and by
        ' the ScriptManager.
        ctrl.ID = "UpdatePanel1"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control4() As HtmlGenericControl
        ' This label is not stored in any page field. Server code can reach it only with
        ' FindControl on the repeater's header item, under the ID lblTempUnit.
        Dim ctrl As New HtmlGenericControl("label")
        ctrl.TemplateControl = Me
        ctrl.ID = "lblTempUnit"
        Dim parser As IParserAccessor = ctrl
        ' The label's text is fixed as "Temp" with surrounding whitespace and no binding. Changing
        ' the unit shown in the header means changing this literal.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                Temp" & vbCrLf & "                                            "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control3(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        ' The header of rptVitals1 is two resource slices around the temperature label. 1043 +
        ' 1484 = 2527 is the start of the second slice.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1043, 1484, True))
        Dim tempUnit As HtmlGenericControl = Me.__BuildControl__control4()
        parser.AddParsedSubObject(tempUnit)
        ' 2527 + 1397 = 3924, the start of the rptVitals2 header slice, so the header slices run
        ' back to back through the resource.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2527, 1397, True))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control9() As DataBoundLiteralControl
        ' Two static strings and one bound slot: the output is static 0, then the bound text, then
        ' static 1. The other single-value cells use the same layout.
        Dim ctrl As New DataBoundLiteralControl(2, 1)
        ctrl.SetStaticString(0, vbCrLf & "                                    ")
        ctrl.SetStaticString(1, vbCrLf & "                                    ")
        ' The handler runs only when data binding reaches this control, that is when DataBind is
        ' called on the repeater or the page. Until then the bound slot is empty and only the
        ' whitespace renders.
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control9
        Return ctrl
    End Function

    Public Sub __DataBind__control9(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The sender is always this literal, because the handler is attached only to the control
        ' built above.
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        ' BindingContainer is the RepeaterItem because the literal sits inside the item template.
        ' The CType fails with an exception if the literal is moved into a container of another
        ' type.
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' Every row needs a non-null VTD_DATE, because CDate cannot convert DBNull. The visible
        ' text uses a month abbreviation and a 12-hour clock, so 14:30 shows as 02:30 PM.
        target.SetDataBoundString(0, System.Convert.ToString(CDate(Container.DataItem("VTD_DATE")).ToString("dd MMM yyyy hh:mm tt"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control10() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ' Every row of both repeaters has an input with ID hidDate. Each RepeaterItem is a naming
        ' container, so the rendered names stay distinct and server code must use FindControl per
        ' item.
        ctrl.ID = "hidDate"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ' The value is set by the handler during data binding. On a postback the posted value of
        ' this input is loaded back into it.
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control10
        Return ctrl
    End Function

    Public Sub __DataBinding__control10(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        ' DataItem is read with late binding by column name. The bound item therefore has to
        ' expose a string indexer, as a DataRowView does, and every column named below must exist.
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' The hidden copy uses a numeric day/month/year order. In a custom format the "/" is
        ' replaced by the current culture's date separator and "tt" by its AM/PM designator, so
        ' any code parsing this value must use the same pattern and culture.
        target.Value = System.Convert.ToString(CDate(Container.DataItem("VTD_DATE")).ToString("dd/MM/yyyy hh:mm tt"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control8() As HtmlTableCell
        ' Each date cell holds the readable date followed by a hidden input carrying the same
        ' moment in numeric form.
        Dim cell As New HtmlTableCell("td")
        ' Centres the date and its hidden copy within the first column.
        cell.Align = "center"
        ' The inline white-space:normal !important takes precedence in the browser over the nowrap
        ' attribute set below, so the date text in this cell can still wrap.
        CType(cell, IAttributeAccessor).SetAttribute("style", "white-space:normal !important")
        CType(cell, IAttributeAccessor).SetAttribute("class", "TableHead")
        ' NoWrap renders the nowrap attribute, which the inline style above overrides.
        cell.NoWrap = True
        Dim dateLiteral As DataBoundLiteralControl = Me.__BuildControl__control9()
        Dim dateHidden As HtmlInputHidden
        Dim parser As IParserAccessor = cell
        ' The readable date is added first and the hidden input second, so the input renders right
        ' after the visible text inside the same cell.
        parser.AddParsedSubObject(dateLiteral)
        dateHidden = Me.__BuildControl__control10()
        parser.AddParsedSubObject(dateHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control11() As HtmlTableCell
        ' This cell never receives content; it only fills the second column of each row.
        Dim cell As New HtmlTableCell("td")
        ' This spacer cell aligns left, unlike the centred data cells. It holds no child controls,
        ' so it renders as an empty td with its attributes.
        cell.Align = "left"
        CType(cell, IAttributeAccessor).SetAttribute("style", "white-space:normal !important")
        CType(cell, IAttributeAccessor).SetAttribute("class", "TableHead")
        cell.NoWrap = True
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control13() As DataBoundLiteralControl
        Dim ctrl As New DataBoundLiteralControl(4, 3)
        ' Four static strings and three bound slots render in turn: static 0, bound 0, static 1,
        ' bound 1, static 2, bound 2, static 3. This wraps the Celsius, dash and Fahrenheit
        ' readings in a one-row table.
        ctrl.SetStaticString(0, vbCrLf & "                                    <table>" & vbCrLf & "                                        <tr>" & vbCrLf & "                                            <td align=""right"" class="""" nowrap=""nowrap"" style=""line-height: 2px; height: 1px;"">" & vbCrLf & "                                                ")
        ' Static string 1 closes the Celsius cell and opens the middle cell that holds the dash.
        ctrl.SetStaticString(1, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td align=""center"" class="""" nowrap=""nowrap"" style=""line-height: 2px; height: 1px;"">" & vbCrLf & "                                                ")
        ' Static string 2 closes the dash cell and opens the Fahrenheit cell, which is aligned
        ' left.
        ctrl.SetStaticString(2, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td align=""left"" class="""" nowrap=""nowrap"" style=""line-height: 2px; height: 1px;"">" & vbCrLf & "                                                ")
        ' Static string 3 closes the inner table, so every bound row holds a complete one-row
        ' table within its temperature cell.
        ctrl.SetStaticString(3, vbCrLf & "                                            </td>" & vbCrLf & "                                        </tr>" & vbCrLf & "                                    </table>" & vbCrLf & "                                ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control13
        Return ctrl
    End Function

    Public Sub __DataBind__control13(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        ' As in the other vitals handlers, the item is read by column name. Temperature and
        ' FarenHeat must both be present in each row.
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' Zero means no Celsius reading and renders blank. IIf evaluates both branches, so Val
        ' runs even when the value is zero. For example, 37 renders as 37 followed by the Celsius
        ' sign entity.
        target.SetDataBoundString(0, System.Convert.ToString(IIf(Container.DataItem("Temperature") = 0, "", Val(Container.DataItem("Temperature")) & "&#8451;"), System.Globalization.CultureInfo.CurrentCulture))
        ' The dash is written for every row, even when both readings are blank.
        target.SetDataBoundString(1, System.Convert.ToString("-", System.Globalization.CultureInfo.CurrentCulture))
        ' Values of 32 or less render blank. 32 °F is 0 °C, so this matches the Celsius zero rule.
        ' For example, 98.6 renders as 98.6 followed by the Fahrenheit sign entity.
        target.SetDataBoundString(2, System.Convert.ToString(IIf(Container.DataItem("FarenHeat") <= 32, "", Val(Container.DataItem("FarenHeat")) & "&#8457;"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control12() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        ' The temperature cell centres the inner table, whose own cells align right, centre and
        ' left around the dash.
        cell.Align = "center"
        CType(cell, IAttributeAccessor).SetAttribute("class", "TableHead")
        cell.NoWrap = True
        ' The tiny line-height and font size apply to the cell itself. The inner table cells carry
        ' their own line-height and height settings from the static strings.
        CType(cell, IAttributeAccessor).SetAttribute("style", "height: 0px; padding: 1px;white-space:normal !important; line-height: 1px !important; font-size: 5px;")
        Dim temperature As DataBoundLiteralControl = Me.__BuildControl__control13()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(temperature)
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control15() As DataBoundLiteralControl
        ' Same layout as the date literal: whitespace, then the bound value, then whitespace. Only
        ' the trailing whitespace here is shorter.
        Dim ctrl As New DataBoundLiteralControl(2, 1)
        ctrl.SetStaticString(0, vbCrLf & "                                    ")
        ctrl.SetStaticString(1, vbCrLf & "                                ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control15
        Return ctrl
    End Function

    Public Sub __DataBind__control15(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        ' The item is cast the same way as in the date handler, so this literal must also stay
        ' inside a Repeater item template.
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' As in every numeric vitals column below, zero is treated as not recorded and renders as
        ' an empty cell, not as "0".
        target.SetDataBoundString(0, System.Convert.ToString(IIf(Container.DataItem("Pulse") = 0, "", Val(Container.DataItem("Pulse"))), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control14() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        cell.Align = "center"
        CType(cell, IAttributeAccessor).SetAttribute("class", "TableHead")
        cell.NoWrap = True
        ' The pulse literal is the cell's only child. The cell's centring and TableHead class are
        ' all the styling it gets.
        Dim pulse As DataBoundLiteralControl = Me.__BuildControl__control15()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(pulse)
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control17() As DataBoundLiteralControl
        Dim ctrl As New DataBoundLiteralControl(2, 1)
        ctrl.SetStaticString(0, vbCrLf & "                                    ")
        ctrl.SetStaticString(1, vbCrLf & "                                ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control17
        Return ctrl
    End Function

    Public Sub __DataBind__control17(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' The same zero-as-missing rule applies. A stored "18.50" goes through Val to the Double
        ' 18.5, so trailing zeros are not shown.
        target.SetDataBoundString(0, System.Convert.ToString(IIf(Container.DataItem("Respiration") = 0, "", Val(Container.DataItem("Respiration"))), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control16() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        cell.Align = "center"
        CType(cell, IAttributeAccessor).SetAttribute("class", "TableHead")
        cell.NoWrap = True
        ' Respiration is the fifth column of the row, after the date, the spacer, temperature and
        ' pulse, matching the order in __BuildControl__control7.
        Dim respiration As DataBoundLiteralControl = Me.__BuildControl__control17()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(respiration)
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control19() As DataBoundLiteralControl
        Dim ctrl As New DataBoundLiteralControl(2, 1)
        ctrl.SetStaticString(0, vbCrLf & "                                    ")
        ctrl.SetStaticString(1, vbCrLf & "                                ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control19
        Return ctrl
    End Function

    Public Sub __DataBind__control19(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' A zero SBP blanks the whole cell whatever DBP holds. Otherwise the cell shows "SBP-DBP",
        ' for example 120 and 80 give "120-80", and 120 with a zero DBP gives "120-". DBP is not
        ' passed through Val, so it is shown as stored.
        target.SetDataBoundString(0, System.Convert.ToString(IIf(Container.DataItem("SBP") = 0, "", Val(Container.DataItem("SBP")) & "-" & IIf(Container.DataItem("DBP") = 0, "", Container.DataItem("DBP"))), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control18() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        cell.Align = "center"
        CType(cell, IAttributeAccessor).SetAttribute("class", "TableHead")
        cell.NoWrap = True
        ' Blood pressure is one literal with one bound slot. SBP and DBP share a single text
        ' value, not two cells.
        Dim bloodPressure As DataBoundLiteralControl = Me.__BuildControl__control19()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(bloodPressure)
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control21() As DataBoundLiteralControl
        Dim ctrl As New DataBoundLiteralControl(2, 1)
        ctrl.SetStaticString(0, vbCrLf & "                                    ")
        ctrl.SetStaticString(1, vbCrLf & "                                ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control21
        Return ctrl
    End Function

    Public Sub __DataBind__control21(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' WEIGHT is shown as Val produces it, with no rounding or unit. A stored 65.50 renders as
        ' 65.5 and a stored 0 renders as nothing.
        target.SetDataBoundString(0, System.Convert.ToString(IIf(Container.DataItem("WEIGHT") = 0, "", Val(Container.DataItem("WEIGHT"))), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control20() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        cell.Align = "center"
        CType(cell, IAttributeAccessor).SetAttribute("class", "TableHead")
        cell.NoWrap = True
        ' The weight cell follows the same builder pattern as the other single-value cells: a
        ' centred td with the TableHead class and one bound literal.
        Dim weight As DataBoundLiteralControl = Me.__BuildControl__control21()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(weight)
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control23() As DataBoundLiteralControl
        Dim ctrl As New DataBoundLiteralControl(2, 1)
        ctrl.SetStaticString(0, vbCrLf & "                                    ")
        ctrl.SetStaticString(1, vbCrLf & "                                ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control23
        Return ctrl
    End Function

    Public Sub __DataBind__control23(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' HEIGHT uses the same rule. Any zero value, whether numeric 0 or the text "0", leaves the
        ' cell blank.
        target.SetDataBoundString(0, System.Convert.ToString(IIf(Container.DataItem("HEIGHT") = 0, "", Val(Container.DataItem("HEIGHT"))), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control22() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        cell.Align = "center"
        CType(cell, IAttributeAccessor).SetAttribute("class", "TableHead")
        cell.NoWrap = True
        ' The local named height holds the literal for the HEIGHT column. It has nothing to do
        ' with a cell's height styling.
        Dim height As DataBoundLiteralControl = Me.__BuildControl__control23()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(height)
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control25() As DataBoundLiteralControl
        Dim ctrl As New DataBoundLiteralControl(2, 1)
        ctrl.SetStaticString(0, vbCrLf & "                                    ")
        ctrl.SetStaticString(1, vbCrLf & "                                ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control25
        Return ctrl
    End Function

    Public Sub __DataBind__control25(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' BMI is shown as stored, after Val, with no rounding. A stored 23.456 renders as 23.456,
        ' and a value computed as 0 renders blank.
        target.SetDataBoundString(0, System.Convert.ToString(IIf(Container.DataItem("BMI") = 0, "", Val(Container.DataItem("BMI"))), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control24() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        cell.Align = "center"
        CType(cell, IAttributeAccessor).SetAttribute("class", "TableHead")
        cell.NoWrap = True
        ' BMI is the ninth column, between height and SpO2.
        Dim bmi As DataBoundLiteralControl = Me.__BuildControl__control25()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(bmi)
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control27() As DataBoundLiteralControl
        Dim ctrl As New DataBoundLiteralControl(2, 1)
        ctrl.SetStaticString(0, vbCrLf & "                                    ")
        ctrl.SetStaticString(1, vbCrLf & "                                ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control27
        Return ctrl
    End Function

    Public Sub __DataBind__control27(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' A zero SPO2 reading renders blank, the same as a missing reading. A stored 98 renders as
        ' 98.
        target.SetDataBoundString(0, System.Convert.ToString(IIf(Container.DataItem("SPO2") = 0, "", Val(Container.DataItem("SPO2"))), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control26() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        cell.Align = "center"
        CType(cell, IAttributeAccessor).SetAttribute("class", "TableHead")
        cell.NoWrap = True
        ' SpO2 is the tenth column, just before the user column that closes the row.
        Dim spo2 As DataBoundLiteralControl = Me.__BuildControl__control27()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(spo2)
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control29() As DataBoundLiteralControl
        Dim ctrl As New DataBoundLiteralControl(2, 1)
        ctrl.SetStaticString(0, vbCrLf & "                                    ")
        ctrl.SetStaticString(1, vbCrLf & "                                    ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control29
        Return ctrl
    End Function

    Public Sub __DataBind__control29(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' A DBNull user name renders blank. Otherwise the name is proper-cased after "By ", so
        ' "ABC DEF" becomes "By Abc Def".
        target.SetDataBoundString(0, System.Convert.ToString(If(IsDBNull(Container.DataItem("USERNAME")), "", "By " & StrConv(Container.DataItem("USERNAME"), VbStrConv.ProperCase)), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control30() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ' The ID hidNaCode is shared by every row of both repeaters, just like hidDate. It is
        ' unique only within each RepeaterItem.
        ctrl.ID = "hidNaCode"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ' The hidden user code is bound in its own handler, separate from the visible name, so a
        ' row with a DBNull USERNAME still carries its US_CODE.
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control30
        Return ctrl
    End Function

    Public Sub __DataBinding__control30(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' Convert.ToString turns DBNull into an empty string, so a row without US_CODE posts back
        ' an empty value.
        target.Value = System.Convert.ToString(Container.DataItem("US_CODE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control28() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        cell.Align = "center"
        CType(cell, IAttributeAccessor).SetAttribute("class", "TableHead")
        cell.NoWrap = True
        ' The user cell pairs the visible "By name" text with the hidden user code, so script or
        ' server code reading one row can get both from the same cell.
        Dim userName As DataBoundLiteralControl = Me.__BuildControl__control29()
        Dim userCode As HtmlInputHidden
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(userName)
        userCode = Me.__BuildControl__control30()
        ' The hidden input is added after the name literal and before the trailing whitespace, so
        ' it renders inside the same td, right after the text.
        parser.AddParsedSubObject(userCode)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control7(ByVal __ctrl As HtmlTableCellCollection)
        ' Cells are added in column order: date, an empty spacer, temperature, pulse, respiration,
        ' blood pressure, weight, height, BMI, SpO2, user. Reordering them here moves the data
        ' under different header columns.
        Dim dateCell As HtmlTableCell = Me.__BuildControl__control8()
        ' Adding to the row's Cells collection makes each cell a child control of the row. Render
        ' order follows the order of the Add calls.
        __ctrl.Add(dateCell)
        Dim spacerCell As HtmlTableCell = Me.__BuildControl__control11()
        __ctrl.Add(spacerCell)
        Dim temperatureCell As HtmlTableCell = Me.__BuildControl__control12()
        __ctrl.Add(temperatureCell)
        Dim pulseCell As HtmlTableCell = Me.__BuildControl__control14()
        __ctrl.Add(pulseCell)
        Dim respirationCell As HtmlTableCell = Me.__BuildControl__control16()
        __ctrl.Add(respirationCell)
        Dim bloodPressureCell As HtmlTableCell = Me.__BuildControl__control18()
        __ctrl.Add(bloodPressureCell)
        Dim weightCell As HtmlTableCell = Me.__BuildControl__control20()
        __ctrl.Add(weightCell)
        Dim heightCell As HtmlTableCell = Me.__BuildControl__control22()
        __ctrl.Add(heightCell)
        Dim bmiCell As HtmlTableCell = Me.__BuildControl__control24()
        __ctrl.Add(bmiCell)
        Dim spo2Cell As HtmlTableCell = Me.__BuildControl__control26()
        __ctrl.Add(spo2Cell)
        Dim userCell As HtmlTableCell = Me.__BuildControl__control28()
        __ctrl.Add(userCell)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control6() As HtmlTableRow
        ' A new row is built each time the item template is instantiated, so each data item gets
        ' its own row with its own cells and hidden inputs.
        Dim row As New HtmlTableRow()
        ' Setting TemplateControl to the page lets the row resolve paths against the page,
        ' although it is created per repeater item.
        row.TemplateControl = Me
        ' Every item gets a row with this ID, and both repeaters use it. Each RepeaterItem is its
        ' own naming container, so client IDs stay distinct, but server code has to find the row,
        ' hidDate and hidNaCode through FindControl on each item.
        row.ID = "trvital"
        ' The cells are passed straight into row.Cells, so the row owns them before it is returned
        ' and added to the item.
        Me.__BuildControl__control7(row.Cells)
        Return row
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control5(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        ' The item template is whitespace, then the row, then whitespace. Only rows are emitted
        ' per item, which is why the header and footer carry the table tags.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        Dim row As HtmlTableRow = Me.__BuildControl__control6()
        ' The row is the only server control in the item. FindControl("trvital") on an item
        ' returns it.
        parser.AddParsedSubObject(row)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control31(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        ' The item template emits only rows, so the table that wraps them is closed here. An empty
        ' data source still renders the header and this closing markup.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </tbody> </table>" & vbCrLf & "                        "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlrptVitals1() As Repeater
        Dim ctrl As New Repeater()
        ' rptVitals1 is stored so the base class can set its data source and call DataBind.
        ' Nothing shown here binds it.
        Me.rptVitals1 = ctrl
        ' The header template is instantiated once, before the first item, and emits the opening
        ' table markup with the temperature label.
        ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control3))
        ' The item template builder runs once per data item during DataBind. On a postback, when
        ' the repeater rebuilds its items from view state, the bound literals restore their text
        ' from their own view state instead of rerunning the handlers.
        ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control5))
        ' The footer is instantiated after the last item and closes the table that the header
        ' opened.
        ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control31))
        ' The ID is set after the templates, but templates are instantiated only when the repeater
        ' creates its child controls, so this order has no effect on them.
        ctrl.ID = "rptVitals1"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control32(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        ' The whole header of rptVitals2 is one resource slice. 3924 + 2376 = 6300, the start of
        ' the first slice written inside the form.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3924, 2376, True))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control37() As DataBoundLiteralControl
        Dim ctrl As New DataBoundLiteralControl(2, 1)
        ctrl.SetStaticString(0, vbCrLf & "                                    ")
        ctrl.SetStaticString(1, vbCrLf & "                                    ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control37
        Return ctrl
    End Function

    Public Sub __DataBind__control37(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' Same format as the first table, so both tables show identical date text for the same
        ' VTD_DATE.
        target.SetDataBoundString(0, System.Convert.ToString(CDate(Container.DataItem("VTD_DATE")).ToString("dd MMM yyyy hh:mm tt"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control38() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.ID = "hidDate"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control38
        Return ctrl
    End Function

    Public Sub __DataBinding__control38(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' The hidden date here has the same pattern and culture dependence as hidDate in the first
        ' table. Code that reads either copy can parse them the same way.
        target.Value = System.Convert.ToString(CDate(Container.DataItem("VTD_DATE")).ToString("dd/MM/yyyy hh:mm tt"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control36() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        cell.Align = "center"
        CType(cell, IAttributeAccessor).SetAttribute("class", "TableHead")
        cell.NoWrap = True
        ' Unlike the first table's date cell, this one has a fixed width of 144 px and no
        ' white-space override, so the nowrap attribute keeps its effect here.
        CType(cell, IAttributeAccessor).SetAttribute("style", "width: 144px;")
        Dim dateLiteral As DataBoundLiteralControl = Me.__BuildControl__control37()
        Dim dateHidden As HtmlInputHidden
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(dateLiteral)
        dateHidden = Me.__BuildControl__control38()
        parser.AddParsedSubObject(dateHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control40() As DataBoundLiteralControl
        Dim ctrl As New DataBoundLiteralControl(2, 1)
        ctrl.SetStaticString(0, vbCrLf & "                                    ")
        ctrl.SetStaticString(1, vbCrLf & "                                ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control40
        Return ctrl
    End Function

    Public Sub __DataBind__control40(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' ETCO2 uses the same zero-as-missing rule and Val conversion as the first table's
        ' columns. A stored "35" renders as 35.
        target.SetDataBoundString(0, System.Convert.ToString(IIf(Container.DataItem("ETCO2") = 0, "", Val(Container.DataItem("ETCO2"))), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control39() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        cell.Align = "center"
        CType(cell, IAttributeAccessor).SetAttribute("class", "TableHead")
        cell.NoWrap = True
        ' ETCO2 is the second column of this table. There is no spacer cell here, unlike the first
        ' table.
        Dim etco2 As DataBoundLiteralControl = Me.__BuildControl__control40()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(etco2)
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control42() As DataBoundLiteralControl
        Dim ctrl As New DataBoundLiteralControl(2, 1)
        ctrl.SetStaticString(0, vbCrLf & "                                    ")
        ctrl.SetStaticString(1, vbCrLf & "                                ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control42
        Return ctrl
    End Function

    Public Sub __DataBind__control42(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' PCO2 is shown as a plain number with no unit. A stored 40.0 renders as 40 because Val
        ' returns a Double.
        target.SetDataBoundString(0, System.Convert.ToString(IIf(Container.DataItem("PCO2") = 0, "", Val(Container.DataItem("PCO2"))), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control41() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        cell.Align = "center"
        CType(cell, IAttributeAccessor).SetAttribute("class", "TableHead")
        cell.NoWrap = True
        ' The PCO2 cell is the third column, right after ETCO2.
        Dim pco2 As DataBoundLiteralControl = Me.__BuildControl__control42()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(pco2)
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control44() As DataBoundLiteralControl
        Dim ctrl As New DataBoundLiteralControl(2, 1)
        ctrl.SetStaticString(0, vbCrLf & "                                    ")
        ctrl.SetStaticString(1, vbCrLf & "                                ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control44
        Return ctrl
    End Function

    Public Sub __DataBind__control44(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' HCO3 follows the same rule: 0 renders blank and 24.5 renders as 24.5.
        target.SetDataBoundString(0, System.Convert.ToString(IIf(Container.DataItem("HCO3") = 0, "", Val(Container.DataItem("HCO3"))), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control43() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        cell.Align = "center"
        CType(cell, IAttributeAccessor).SetAttribute("class", "TableHead")
        cell.NoWrap = True
        ' HCO3 is the fourth column, between PCO2 and CVP.
        Dim hco3 As DataBoundLiteralControl = Me.__BuildControl__control44()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(hco3)
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control46() As DataBoundLiteralControl
        Dim ctrl As New DataBoundLiteralControl(2, 1)
        ctrl.SetStaticString(0, vbCrLf & "                                    ")
        ctrl.SetStaticString(1, vbCrLf & "                                ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control46
        Return ctrl
    End Function

    Public Sub __DataBind__control46(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' CVP values of zero render blank. A stored 8 renders as 8.
        target.SetDataBoundString(0, System.Convert.ToString(IIf(Container.DataItem("CVP") = 0, "", Val(Container.DataItem("CVP"))), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control45() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        cell.Align = "center"
        CType(cell, IAttributeAccessor).SetAttribute("class", "TableHead")
        cell.NoWrap = True
        ' CVP is the fifth column, before pH.
        Dim cvp As DataBoundLiteralControl = Me.__BuildControl__control46()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(cvp)
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control48() As DataBoundLiteralControl
        Dim ctrl As New DataBoundLiteralControl(2, 1)
        ctrl.SetStaticString(0, vbCrLf & "                                    ")
        ctrl.SetStaticString(1, vbCrLf & "                                ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control48
        Return ctrl
    End Function

    Public Sub __DataBind__control48(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' Val drops trailing zeros, so a stored "7.40" renders as 7.4. A pH of exactly 0 renders
        ' blank, like any other zero in these columns.
        target.SetDataBoundString(0, System.Convert.ToString(IIf(Container.DataItem("PH") = 0, "", Val(Container.DataItem("PH"))), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control47() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        cell.Align = "center"
        CType(cell, IAttributeAccessor).SetAttribute("class", "TableHead")
        cell.NoWrap = True
        ' The pH cell is the sixth column.
        Dim ph As DataBoundLiteralControl = Me.__BuildControl__control48()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(ph)
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control50() As DataBoundLiteralControl
        Dim ctrl As New DataBoundLiteralControl(2, 1)
        ctrl.SetStaticString(0, vbCrLf & "                                    ")
        ctrl.SetStaticString(1, vbCrLf & "                                ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control50
        Return ctrl
    End Function

    Public Sub __DataBind__control50(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' FHS also shows zero as a blank cell. A stored 140 renders as 140.
        target.SetDataBoundString(0, System.Convert.ToString(IIf(Container.DataItem("FHS") = 0, "", Val(Container.DataItem("FHS"))), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control49() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        cell.Align = "center"
        CType(cell, IAttributeAccessor).SetAttribute("class", "TableHead")
        cell.NoWrap = True
        ' FHS is the seventh column, before head circumference.
        Dim fhs As DataBoundLiteralControl = Me.__BuildControl__control50()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(fhs)
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control52() As DataBoundLiteralControl
        Dim ctrl As New DataBoundLiteralControl(2, 1)
        ctrl.SetStaticString(0, vbCrLf & "                                    ")
        ctrl.SetStaticString(1, vbCrLf & "                                ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control52
        Return ctrl
    End Function

    Public Sub __DataBind__control52(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' HeadCircum renders blank at zero. A stored 34.5 renders as 34.5 with no unit.
        target.SetDataBoundString(0, System.Convert.ToString(IIf(Container.DataItem("HeadCircum") = 0, "", Val(Container.DataItem("HeadCircum"))), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control51() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        cell.Align = "center"
        CType(cell, IAttributeAccessor).SetAttribute("class", "TableHead")
        cell.NoWrap = True
        ' Head circumference is the eighth column.
        Dim headCircum As DataBoundLiteralControl = Me.__BuildControl__control52()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(headCircum)
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control54() As DataBoundLiteralControl
        Dim ctrl As New DataBoundLiteralControl(2, 1)
        ctrl.SetStaticString(0, vbCrLf & "                                    ")
        ctrl.SetStaticString(1, vbCrLf & "                                ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control54
        Return ctrl
    End Function

    Public Sub __DataBind__control54(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' An Apgar score of 0 renders blank, exactly like an unrecorded one, because the same zero
        ' test is applied. A stored 9 renders as 9.
        target.SetDataBoundString(0, System.Convert.ToString(IIf(Container.DataItem("ApgarScore") = 0, "", Val(Container.DataItem("ApgarScore"))), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control53() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        cell.Align = "center"
        CType(cell, IAttributeAccessor).SetAttribute("class", "TableHead")
        cell.NoWrap = True
        ' The Apgar score cell is the ninth column.
        Dim apgarScore As DataBoundLiteralControl = Me.__BuildControl__control54()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(apgarScore)
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control56() As DataBoundLiteralControl
        Dim ctrl As New DataBoundLiteralControl(2, 1)
        ctrl.SetStaticString(0, vbCrLf & "                                    ")
        ctrl.SetStaticString(1, vbCrLf & "                                ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control56
        Return ctrl
    End Function

    Public Sub __DataBind__control56(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' AbdominalGirth uses the same test. A stored 82 renders as 82 and 0 renders blank.
        target.SetDataBoundString(0, System.Convert.ToString(IIf(Container.DataItem("AbdominalGirth") = 0, "", Val(Container.DataItem("AbdominalGirth"))), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control55() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        cell.Align = "center"
        CType(cell, IAttributeAccessor).SetAttribute("class", "TableHead")
        cell.NoWrap = True
        ' Abdominal girth is the tenth column, just before bowel wash.
        Dim abdominalGirth As DataBoundLiteralControl = Me.__BuildControl__control56()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(abdominalGirth)
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control58() As DataBoundLiteralControl
        Dim ctrl As New DataBoundLiteralControl(2, 1)
        ctrl.SetStaticString(0, vbCrLf & "                                    ")
        ctrl.SetStaticString(1, vbCrLf & "                                ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control58
        Return ctrl
    End Function

    Public Sub __DataBind__control58(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' Only the exact value "N" shows "No". Any other value, including "n", "Y" or an empty
        ' string, shows "Yes".
        target.SetDataBoundString(0, System.Convert.ToString(IIf(Container.DataItem("BOWELWASH") = "N", "No", "Yes"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control57() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        cell.Align = "center"
        CType(cell, IAttributeAccessor).SetAttribute("class", "TableHead")
        cell.NoWrap = True
        ' The bowel wash cell is the only one in either table that shows text rather than a
        ' number.
        Dim bowelWash As DataBoundLiteralControl = Me.__BuildControl__control58()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(bowelWash)
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control60() As DataBoundLiteralControl
        Dim ctrl As New DataBoundLiteralControl(2, 1)
        ctrl.SetStaticString(0, vbCrLf & "                                    ")
        ctrl.SetStaticString(1, vbCrLf & "                                    ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control60
        Return ctrl
    End Function

    Public Sub __DataBind__control60(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' Same rule as the first table's user cell: a DBNull USERNAME gives a blank, otherwise "By
        ' " and the proper-cased name.
        target.SetDataBoundString(0, System.Convert.ToString(If(IsDBNull(Container.DataItem("USERNAME")), "", "By " & StrConv(Container.DataItem("USERNAME"), VbStrConv.ProperCase)), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control61() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ' The ID hidNaCode repeats the first table's ID. Each repeater item is its own naming
        ' container, so the rendered names stay distinct.
        ctrl.ID = "hidNaCode"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control61
        Return ctrl
    End Function

    Public Sub __DataBinding__control61(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' The user code is converted the same way as in the first table. A DBNull gives an empty
        ' value.
        target.Value = System.Convert.ToString(Container.DataItem("US_CODE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control59() As HtmlTableCell
        Dim cell As New HtmlTableCell("td")
        cell.Align = "center"
        CType(cell, IAttributeAccessor).SetAttribute("class", "TableHead")
        cell.NoWrap = True
        ' The extra left padding shifts the user text 20 px from the bowel wash column. This is
        ' the only cell in either table with padding set.
        CType(cell, IAttributeAccessor).SetAttribute("style", "padding-left: 20px;")
        Dim userName As DataBoundLiteralControl = Me.__BuildControl__control60()
        Dim userCode As HtmlInputHidden
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(userName)
        userCode = Me.__BuildControl__control61()
        parser.AddParsedSubObject(userCode)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control35(ByVal __ctrl As HtmlTableCellCollection)
        ' The column order is date, ETCO2, PCO2, HCO3, CVP, pH, FHS, head circumference, Apgar
        ' score, abdominal girth, bowel wash, user. It must match the header in the same way as
        ' the first table.
        Dim dateCell As HtmlTableCell = Me.__BuildControl__control36()
        ' The second table's row is built in the same way as the first: each cell is added in turn
        ' to the row's Cells collection.
        __ctrl.Add(dateCell)
        Dim etco2Cell As HtmlTableCell = Me.__BuildControl__control39()
        __ctrl.Add(etco2Cell)
        Dim pco2Cell As HtmlTableCell = Me.__BuildControl__control41()
        __ctrl.Add(pco2Cell)
        Dim hco3Cell As HtmlTableCell = Me.__BuildControl__control43()
        __ctrl.Add(hco3Cell)
        Dim cvpCell As HtmlTableCell = Me.__BuildControl__control45()
        __ctrl.Add(cvpCell)
        Dim phCell As HtmlTableCell = Me.__BuildControl__control47()
        __ctrl.Add(phCell)
        Dim fhsCell As HtmlTableCell = Me.__BuildControl__control49()
        __ctrl.Add(fhsCell)
        Dim headCircumCell As HtmlTableCell = Me.__BuildControl__control51()
        __ctrl.Add(headCircumCell)
        Dim apgarScoreCell As HtmlTableCell = Me.__BuildControl__control53()
        __ctrl.Add(apgarScoreCell)
        Dim abdominalGirthCell As HtmlTableCell = Me.__BuildControl__control55()
        __ctrl.Add(abdominalGirthCell)
        Dim bowelWashCell As HtmlTableCell = Me.__BuildControl__control57()
        __ctrl.Add(bowelWashCell)
        Dim userCell As HtmlTableCell = Me.__BuildControl__control59()
        __ctrl.Add(userCell)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control34() As HtmlTableRow
        Dim row As New HtmlTableRow()
        ' TemplateControl is set on this row just as on the first table's row, so paths resolve
        ' against the page.
        row.TemplateControl = Me
        ' This row reuses the ID trvital. Each RepeaterItem is its own naming container, so it
        ' does not clash with the first table's rows, but server code must search per item.
        row.ID = "trvital"
        ' The twelve cells are added directly into this row's Cells collection.
        Me.__BuildControl__control35(row.Cells)
        Return row
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control33(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        ' The layout is identical to the first repeater's item template: whitespace, one row,
        ' whitespace.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        Dim row As HtmlTableRow = Me.__BuildControl__control34()
        ' One row per data item. The header slice above it supplies the opening table tags.
        parser.AddParsedSubObject(row)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control62(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        ' The footer closes the tbody and table that the rptVitals2 header opened, exactly as the
        ' first repeater's footer does.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </tbody> </table>" & vbCrLf & "                        "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlrptVitals2() As Repeater
        Dim ctrl As New Repeater()
        ' rptVitals2 is stored in the inherited field, so the base class can bind it separately
        ' from rptVitals1.
        Me.rptVitals2 = ctrl
        ' This repeater binds the same VTD_DATE, USERNAME and US_CODE columns as rptVitals1, so
        ' its data source needs those columns too.
        ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control32))
        ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control33))
        ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control62))
        ' The ID rptVitals2 is what FindControl and client-side names use for this repeater.
        ctrl.ID = "rptVitals2"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlplaceHoldCath() As PlaceHolder
        Dim ctrl As New PlaceHolder()
        ' placeHoldCath is exposed through the page field. Controls added to it at run time render
        ' under the "Checklist" heading.
        Me.placeHoldCath = ctrl
        ' A PlaceHolder renders no tag of its own, so only the controls added to it appear.
        ctrl.ID = "placeHoldCath"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlDivChecklist() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        Me.DivChecklist = ctrl
        ' DivChecklist is stored in a page field, so its visibility or contents can be changed
        ' from the base class.
        ctrl.ID = "DivChecklist"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "LGShadow")
        ' The box-sizing: border-box setting keeps the 100% width from growing by the padding and
        ' border.
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 100%; margin-top: 6px; box-sizing: border-box; padding: 3px; overflow-y: auto; border: 1px solid rgba(171, 177, 180, 0.76);")
        Dim checklist As PlaceHolder
        Dim parser As IParserAccessor = ctrl
        ' The "Checklist" heading is fixed markup inside the div, so it renders even when the
        ' placeholder is empty.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div class=""SubText"">" & vbCrLf & "                    Checklist" & vbCrLf & "                </div>" & vbCrLf & "                "))
        ' The checklist placeholder starts empty. Anything shown under "Checklist" must be added
        ' to it at run time.
        checklist = Me.__BuildControlplaceHoldCath()
        ' The placeholder is the div's only server child, so anything added to placeHoldCath
        ' appears after the heading.
        parser.AddParsedSubObject(checklist)
        ' Trailing whitespace closes the div's content before the form continues with the next
        ' resource slice.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblRevisit() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("label")
        ' lblRevisit is kept in a page field. Assigning its InnerText or InnerHtml replaces the
        ' whitespace literal added below.
        Me.lblRevisit = ctrl
        ctrl.ID = "lblRevisit"
        Dim parser As IParserAccessor = ctrl
        ' The revisit and bill labels start with whitespace only. They show text only when content
        ' is assigned to them.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblBillNo() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("label")
        ' lblBillNo works the same way as lblRevisit. It sits in a bold cell that spans three
        ' columns, opened by the literal before it in the form.
        Me.lblBillNo = ctrl
        ctrl.ID = "lblBillNo"
        Dim parser As IParserAccessor = ctrl
        ' The only child is whitespace, so the label renders empty until content is assigned.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlTxtCheckoutDate() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        ' TxtCheckoutDate is exposed through its field. Its Value holds whatever the user typed
        ' when the form posts back.
        Me.TxtCheckoutDate = ctrl
        ' The type is set as a raw attribute, in addition to the text input the HtmlInputText
        ' control already represents.
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "TxtCheckoutDate"
        ' The "Mandatory" class only marks the field as required. No validator control is part of
        ' this tree.
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
        ' The width of 35% is relative to the containing cell, so the input resizes with the
        ' table.
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 35%;")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidPatientNo() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ' hidPatientNo is stored in a page field so the base class can write the patient number
        ' before rendering and read it back after a postback.
        Me.hidPatientNo = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidPatientNo"
        ' The hidden fields start empty on each fresh render and hold only what is assigned to
        ' them before rendering or posted back.
        ctrl.Value = ""
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidIPNo() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ' hidIPNo follows the same pattern and is reachable through its field.
        Me.hidIPNo = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidIPNo"
        ctrl.Value = ""
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidDocCode() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ' hidDocCode holds a code assigned on the server. It starts empty until one is assigned.
        Me.hidDocCode = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidDocCode"
        ctrl.Value = ""
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidAdmitDate() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ' hidAdmitDate is separate from the visible divLbl_AdmitDate. Code that needs the admit
        ' date as a value reads this field, not the div.
        Me.hidAdmitDate = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidAdmitDate"
        ctrl.Value = ""
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidVitalClick() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ' hidVitalClick is exposed like the other hidden fields, but it starts with a non-empty
        ' value.
        Me.hidVitalClick = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidVitalClick"
        ' Unlike the other hidden fields, this one starts at "1".
        ctrl.Value = "1"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnPrev() As Button
        Dim ctrl As New Button()
        ' btnPrev is stored in a field so a Click handler can be attached with Handles or
        ' AddHandler, as SupportAutoEvents is False.
        Me.btnPrev = ctrl
        ' The skin is applied before the explicit settings below, so those settings win over
        ' anything the skin sets.
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "btnPrev"
        ' The access key and the "[Alt+Z]" hint in the text must be changed together. The same
        ' holds for "S" on the save button.
        ctrl.AccessKey = "Z"
        ctrl.Text = "Go to Previous  [Alt+Z]"
        ' CssClass NewButton and the raw Style attribute below are both rendered, so the width
        ' comes from the inline style while the class supplies the rest of the look.
        ctrl.CssClass = "NewButton"
        ' The width goes through the raw attribute collection rather than Button.Width, so the 150
        ' px value is written into the tag exactly as given.
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width: 150px;")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtSave() As Button
        Dim ctrl As New Button()
        ' btSave, like btnPrev, needs a handler attached explicitly to do anything on click.
        Me.btSave = ctrl
        ' The skin is applied before ID, access key and text are set, so those explicit values
        ' take precedence, as for btnPrev.
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "btSave"
        ctrl.AccessKey = "S"
        ctrl.Text = "Save [Alt+S]"
        ctrl.CssClass = "NewButton"
        ' The right margin of 40 px separates the save button from whatever follows it in the next
        ' resource slice.
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width: 100px;margin-right:40px;")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlDischargeNotes() As HtmlForm
        Dim form As New HtmlForm()
        ' Children are added in the order they render, so moving a line here moves that part of
        ' the page.
        Me.DischargeNotes = form
        ' The form's ID is DischargeNotes, which names the rendered form element.
        form.ID = "DischargeNotes"
        ' Every child of the form is appended through this accessor, in the order the calls appear
        ' below.
        Dim parser As IParserAccessor = form
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        ' The ScriptManager is added before the UpdatePanel because an UpdatePanel needs a
        ' ScriptManager on the page to work.
        Dim scriptManager As ScriptManager = Me.__BuildControlScriptManager1()
        parser.AddParsedSubObject(scriptManager)
        ' The first resource slice in the form starts at 6300, where the rptVitals2 header slice
        ' ended. 6300 + 472 = 6772 is the start of the next slice.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(6300, 472, True))
        Dim updatePanel As UpdatePanel = Me.__BuildControlUpdatePanel1()
        ' Only the UpdatePanel's content can be refreshed by a partial postback. The repeaters and
        ' buttons added later lie outside it.
        parser.AddParsedSubObject(updatePanel)
        ' 6772 + 289 = 7061, the start of the slice that follows the two repeaters.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(6772, 289, True))
        Dim vitals1 As Repeater = Me.__BuildControlrptVitals1()
        ' rptVitals1 renders before rptVitals2. The two tables are separated only by the
        ' whitespace literal on the next line.
        parser.AddParsedSubObject(vitals1)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Dim vitals2 As Repeater = Me.__BuildControlrptVitals2()
        parser.AddParsedSubObject(vitals2)
        ' 7061 + 350 = 7411, where the next slice after the checklist begins.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7061, 350, True))
        Dim checklist As HtmlGenericControl = Me.__BuildControlDivChecklist()
        parser.AddParsedSubObject(checklist)
        ' 7411 + 462 = 7873, the start of the slice that follows the bill number label.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7411, 462, True))
        Dim revisit As HtmlGenericControl = Me.__BuildControllblRevisit()
        parser.AddParsedSubObject(revisit)
        ' This literal closes the revisit cell and row and opens the bold three-column cell that
        ' holds lblBillNo.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </td>" & vbCrLf & "                    </tr>" & vbCrLf & "                    <tr>" & vbCrLf & vbCrLf & "                        <td colspan=""3"" style=""font-weight: bold;"">" & vbCrLf & "                            "))
        Dim billNo As HtmlGenericControl = Me.__BuildControllblBillNo()
        parser.AddParsedSubObject(billNo)
        ' 7873 + 336 = 8209, the start of the slice written after the hidden fields.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7873, 336, True))
        Dim checkoutDate As HtmlInputText = Me.__BuildControlTxtCheckoutDate()
        parser.AddParsedSubObject(checkoutDate)
        ' This literal closes the table and its div, then opens a new div that holds all five
        ' hidden fields.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </td>" & vbCrLf & "                    </tr>" & vbCrLf & "                </table>" & vbCrLf & "            </div>" & vbCrLf & "          " & vbCrLf & "            <div style=""margin-top: 0px; margin-left: 10px;"">" & vbCrLf & "                "))
        Dim patientNo As HtmlInputHidden = Me.__BuildControlhidPatientNo()
        parser.AddParsedSubObject(patientNo)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim ipNo As HtmlInputHidden = Me.__BuildControlhidIPNo()
        parser.AddParsedSubObject(ipNo)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim docCode As HtmlInputHidden = Me.__BuildControlhidDocCode()
        parser.AddParsedSubObject(docCode)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim admitDate As HtmlInputHidden = Me.__BuildControlhidAdmitDate()
        parser.AddParsedSubObject(admitDate)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim vitalClick As HtmlInputHidden = Me.__BuildControlhidVitalClick()
        parser.AddParsedSubObject(vitalClick)
        ' 8209 + 321 = 8530, where the last form slice begins after the save button.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8209, 321, True))
        Dim previousButton As Button = Me.__BuildControlbtnPrev()
        parser.AddParsedSubObject(previousButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Dim saveButton As Button = Me.__BuildControlbtSave()
        parser.AddParsedSubObject(saveButton)
        ' 8530 + 747 = 9277, exactly where the render method's first resource write starts. The
        ' form's slices and the render slices therefore cover the block without gaps.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8530, 747, True))
        Return form
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As ns_dischargetransfernote_aspx)
        ' The culture is set before any control exists, so the later data-binding formats ("dd MMM
        ' yyyy", "tt" and the date separator) use it.
        Me.InitializeCulture()
        ' The <pages enableEventValidation> setting of web.config, which the ASP.NET compiler applies here.
        __ctrl.EnableEventValidation = CType(System.Web.Configuration.WebConfigurationManager.GetSection("system.web/pages"), System.Web.Configuration.PagesSection).EnableEventValidation
        ' The whole form subtree is built before it is attached to the page, so the form enters
        ' the page with all its children already in place.
        Dim form As HtmlForm = Me.__BuildControlDischargeNotes()
        Dim parser As IParserAccessor = __ctrl
        ' The form is the page's only parsed child. The render method relies on that when it
        ' renders Controls(0).
        parser.AddParsedSubObject(form)
        ' With a render delegate set, the page no longer renders its children one by one. It calls
        ' __Render__control1, which writes the text outside the form and renders the form itself.
        __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__Render__control1))
    End Sub

    Private Sub __Render__control1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
        ' The first render slice starts at 9277 and runs 1550 characters to 10827, where the
        ' second render slice begins.
        Me.WriteUTF8ResourceString(__w, 9277, 1550, True)
        ' Each value is JavaScript-string-encoded before being written between the single quotes
        ' that the surrounding text opens and closes, so a quote or backslash in the value cannot
        ' end the literal early. A missing parameter comes back as Nothing and is written as an
        ' empty string. Request(name) looks in the query string, then the form, cookies and server
        ' variables, so a field of the same name from any of these can supply the value.
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("pt_no")))
        ' Each piece closes the quoted value, adds the next parameter name and reopens a quote, so
        ' the script reads 'a' + "&IpNo=" + 'b' and so on. The four values must keep this order
        ' and this quoting.
        __w.Write("' + ""&IpNo="" + '")
        ' Each of the four values is encoded the same way, so the quoting rule described above
        ' holds for IpNo, DoCode and AdmitDate too.
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("IpNo")))
        ' Only the parameter names are written here as fixed text. Renaming one changes the query
        ' string that the surrounding script builds.
        __w.Write("' + ""&DoCode="" + '")
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("DoCode")))
        __w.Write("' + ""&AdmitDate="" + '")
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("AdmitDate")))
        ' This slice starts at 10827, where the first render slice ended, and runs 2916
        ' characters. It covers the markup between the script values and the form.
        Me.WriteUTF8ResourceString(__w, 10827, 2916, True)
        ' Controls(0) is the form, the only child added in __BuildControlTree. Adding any control
        ' before it would make this line render the wrong one.
        parameterContainer.Controls(0).RenderControl(__w)
        ' The closing body and html tags are written after the form, so they come last in the
        ' response.
        __w.Write(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        ' The base FrameworkInitialize runs first, before the resource pointer is set and the
        ' control tree is built.
        MyBase.FrameworkInitialize()
        ' This must run before the tree is built, because every resource-based literal and
        ' resource write reads its slice through this pointer.
        Me.SetStringResourcePointer(__stringResource, 0)
        ' The page passes itself as the control to build into, so the form becomes a direct child
        ' of the page.
        Me.__BuildControlTree(Me)
        ' The shared dependency list is registered on every request, not only on the first one.
        Me.AddWrappedFileDependencies(__fileDependencies)
        ' This runs after the tree is built. It turns on request validation, which is checked
        ' lazily when Form, QueryString or Cookies are first read, including the Request reads
        ' made while rendering.
        Me.Request.ValidateInput()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        ' View state validation mixes this value in, so a post made against a page rendered with a
        ' different value is rejected.
        Return -1693368603
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        ' This passes straight to the base ProcessRequest, which runs the page lifecycle.
        ' FrameworkInitialize runs inside it, before initialization, load, postback events and
        ' rendering.
        MyBase.ProcessRequest(context)
    End Sub

End Class
End Namespace
