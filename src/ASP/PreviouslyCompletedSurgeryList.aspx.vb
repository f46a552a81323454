' Builds the server control tree for the previously completed surgery list page, on top of the
' inherited Theatre_PreviouslyCompletedSurgeryList class. The tree is a form holding a script
' manager, a progress notice and an outer update panel. That panel wraps the title, a close icon,
' a search strip and a nested panel whose repeater renders one table row per data item.
' FrameworkInitialize drives the build: it points the page at the string resource loaded by the
' first constructor, then walks the builder methods from the form downwards. Most builders create
' one control, store it in its inherited field and append children with AddParsedSubObject, so the
' order of calls is the order of the rendered HTML. The repeater's templates are replayed for each
' data item, and the DataBinding handlers fill each row's cells from that item's named columns.
Imports System.Globalization
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP

    ''' <summary>
    ''' Beyond building the tree, the class adds little of its own. IRequiresSessionState makes
    ''' ASP.NET acquire read-write session state before the page runs, so inherited page code can
    ''' use Session.
    ''' </summary>
    Public Class theatre_previouslycompletedsurgerylist_aspx
        Inherits Global.Theatre_PreviouslyCompletedSurgeryList
        Implements System.Web.SessionState.IRequiresSessionState

        ''' <summary>
        ''' Shared by every instance of this page type. The first constructor that finds it False
        ''' sets it, so the resource read and the dependency list run once per application domain
        ''' rather than once per request.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' Handle to the page's string resource. FrameworkInitialize passes it to
        ''' SetStringResourcePointer so that CreateResourceBasedLiteralControl calls can cut long
        ''' static markup out of it by offset and length.
        ''' </summary>
        Private Shared __stringResource As Object
        ''' <summary>
        ''' Wrapped dependency list for the .aspx file and its .vb file, built once and added to
        ''' every instance in FrameworkInitialize.
        ''' </summary>
        Private Shared __fileDependencies As Object

        ''' <summary>
        ''' ASP.NET creates a new page instance for each request, so this runs per request, but only
        ''' the first construction fills the shared fields.
        ''' </summary>
        <DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/Theatre/PreviouslyCompletedSurgeryList.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                ' The declared upper bound of 1 gives two slots: index 0 holds the markup file and
                ' index 1 holds its code file.
                Dim dependencies(1) As String
                dependencies(0) = "~/Theatre/PreviouslyCompletedSurgeryList.aspx"
                dependencies(1) = "~/Theatre/PreviouslyCompletedSurgeryList.aspx.vb"
                ' These dependencies tie the page's compiled build to the two listed files.
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                ' Set only after both shared fields are filled. If a constructor throws before
                ' this point, the flag stays False and the next instance tries again.
                __initialized = True
            End If
        End Sub

        ''' <summary>
        ''' Returning False turns off automatic event wire-up. Methods named like Page_Load in the
        ''' base class then run only if they are attached explicitly, for example with Handles.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Assigning the inherited field lets page code reach the script manager. The form adds it
        ''' before UpdateProgess1 and the update panels, because ASP.NET AJAX requires the
        ''' ScriptManager to appear before any control that needs it.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlScriptManager1() As ScriptManager
            Dim ctrl As New ScriptManager()
            ScriptManager1 = ctrl
            ctrl.ID = "ScriptManager1"
            Return ctrl
        End Function

        ''' <summary>
        ''' Body of the progress template, instantiated inside UpdateProgess1. Because that control
        ''' has no associated update panel ID, the AJAX client shows this notice during any
        ''' asynchronous postback on the page.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control2(ByVal container As Control)
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <div class=""divLoadStatus"">" & vbCrLf & "                Processing.. Please Wait...</div>" & vbCrLf & "        "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdateProgess1() As UpdateProgress
            Dim ctrl As New UpdateProgress()
            UpdateProgess1 = ctrl
            ' CompiledTemplateBuilder delays __BuildControl__control2 until the progress control
            ' instantiates its template, so the notice markup exists only inside that control's
            ' container.
            ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control2))
            ctrl.ID = "UpdateProgess1"
            Return ctrl
        End Function

        ''' <summary>
        ''' TemplateControl ties the input to this page as its owning template. No value is set
        ''' here, so the field renders empty until something assigns one.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlhidHideResultRight() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            hidHideResultRight = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidHideResultRight"
            Return ctrl
        End Function

        ''' <summary>
        ''' The heading text is a static literal child, while the div itself is a server control
        ''' with the stable ID divTitle, so code can hide it or change its attributes without
        ''' touching the text.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControldivTitle() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            divTitle = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "TitleDisplay")
            ctrl.ID = "divTitle"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    Previously Completed Surgery"))
            Return ctrl
        End Function

        ''' <summary>
        ''' The close image is plain literal markup, not a server control. It has no server-side
        ''' events, and its id btnDialogClose is written exactly as given.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlDivRightCloseButton11() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            DivRightCloseButton11 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "DivRightCloseButton11"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <img src=""../Img/whiteclose.png"" alt=""Close"" id=""btnDialogClose"" style=""margin-left: -3px;""" & vbCrLf & "                        title=""Close"" />" & vbCrLf & "                "))
            Return ctrl
        End Function

        ''' <summary>
        ''' The patient number box: MaxLength makes the browser stop entry at 10 characters, and
        ''' autofocus places the cursor here when the page loads. The Search class is shared with
        ''' the name box and the mode list.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltxtPtNo() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            txtPtNo = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(ctrl, IAttributeAccessor).SetAttribute("autofocus", "")
            ctrl.MaxLength = 10
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Search")
            ctrl.ID = "txtPtNo"
            Return ctrl
        End Function

        ''' <summary>
        ''' Unlike txtPtNo, the name box sets no MaxLength, so the browser places no length limit on
        ''' it.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltxtPtName() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            txtPtName = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Search")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-left: 10px;")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtPtName"
            Return ctrl
        End Function

        ''' <summary>
        ''' Each of the four ListItem builders produces one option for cmbSearch. Only this one sets
        ''' Selected, so Anywhere, with value AW, is the default mode unless something else selects
        ''' another option.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As ListItem
            Dim item As New ListItem()
            item.Selected = True
            item.Value = "AW"
            item.Text = "Anywhere"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As ListItem
            Dim item As New ListItem()
            item.Value = "ED"
            item.Text = "End"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As ListItem
            Dim item As New ListItem()
            item.Value = "EX"
            item.Text = "Exact"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As ListItem
            Dim item As New ListItem()
            item.Value = "ST"
            item.Text = "Start"
            Return item
        End Function

        ''' <summary>
        ''' Options are added in the order Anywhere, End, Exact, Start, and the drop-down renders
        ''' them in that order. A postback sends the two-letter value, such as EX for Exact, not the
        ''' visible text.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlcmbSearch() As HtmlSelect
            Dim ctrl As New HtmlSelect()
            cmbSearch = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Search")
            ctrl.ID = "cmbSearch"
            Dim anywhereItem As ListItem = __BuildControl__control4()
            Dim endItem, exactItem, startItem As ListItem
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(anywhereItem)
            endItem = __BuildControl__control5()
            parser.AddParsedSubObject(endItem)
            exactItem = __BuildControl__control6()
            parser.AddParsedSubObject(exactItem)
            startItem = __BuildControl__control7()
            parser.AddParsedSubObject(startItem)
            Return ctrl
        End Function

        ''' <summary>
        ''' With type button, the browser gives it no default submit action. The access key R
        ''' matches the [ALT+R] in its caption, and the negative left margin pulls it back towards
        ''' the preceding cell.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnSearch() As HtmlInputButton
            Dim ctrl As New HtmlInputButton()
            btnSearch = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            ctrl.ID = "btnSearch"
            CType(ctrl, IAttributeAccessor).SetAttribute("accesskey", "R")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 100px; margin-left: -36px;" & vbCrLf & "                                    height: 30px;")
            CType(ctrl, IAttributeAccessor).SetAttribute("title", "Click To Search List")
            ctrl.Value = "Search[ALT+R]"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            Return ctrl
        End Function

        ''' <summary>
        ''' Laid out like btnSearch, with a positive margin so it sits to the right of the search
        ''' button. Access key c matches its [ALT+C] caption.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnClear() As HtmlInputButton
            Dim ctrl As New HtmlInputButton()
            btnClear = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            ctrl.ID = "btnClear"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 100px; margin-left: 10px;" & vbCrLf & "                                    height: 30px;")
            CType(ctrl, IAttributeAccessor).SetAttribute("title", "Clear search")
            ctrl.Value = "Clear[ALT+C]"
            CType(ctrl, IAttributeAccessor).SetAttribute("accesskey", "c")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            Return ctrl
        End Function

        ''' <summary>
        ''' The search strip: a resource slice opens it, then the number box, name box, mode list
        ''' and both buttons are interleaved with literals. The literals close td, tr and table
        ''' elements, so any edit to them must stay balanced with the markup that comes before them.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControldivSerachData() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            divSerachData = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "divSerachData"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "LGBorder")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-top:1PX; box-sizing:border-box;")
            Dim patientNoText, patientNameText As HtmlInputText
            Dim searchSelect As HtmlSelect
            Dim searchButton, clearButton As HtmlInputButton
            Dim parser As IParserAccessor = ctrl
            ' Takes 286 units starting at offset 0 of the string resource. The header template's
            ' slice starts at 0 + 286 = 286, so the two slices sit next to each other.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 286, True))
            patientNoText = __BuildControltxtPtNo()
            parser.AddParsedSubObject(patientNoText)
            ' The label's for attribute names the rendered id txtPtName. Renaming the control's ID
            ' means updating this literal as well, or the label stops pointing at the box.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td style=""width: 25%;"">" & vbCrLf & "                                <label for=""txtPtName"">" & vbCrLf & "                                  Patient Name:</lable>&nbsp;"))
            patientNameText = __BuildControltxtPtName()
            parser.AddParsedSubObject(patientNameText)
            ' The same pairing applies here: the for value cmbSearch must match the drop-down's
            ' ID.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td style=""width: 25%"">" & vbCrLf & "                                <label for=""cmbSearch"">" & vbCrLf & "                                    Search:</lable>&nbsp;"))
            searchSelect = __BuildControlcmbSearch()
            parser.AddParsedSubObject(searchSelect)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                " & vbCrLf & vbCrLf & "                                "))
            searchButton = __BuildControlbtnSearch()
            parser.AddParsedSubObject(searchButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            clearButton = __BuildControlbtnClear()
            parser.AddParsedSubObject(clearButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                        </tr>" & vbCrLf & "                    </table>" & vbCrLf & "                "))
            Return ctrl
        End Function

        ''' <summary>
        ''' Renders only whitespace. Any patient number shown comes from setting lblPatientNo's
        ''' content elsewhere, since nothing here gives it text.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControllblPatientNo() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("label")
            lblPatientNo = ctrl
            ctrl.ID = "lblPatientNo"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-right: 12%;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllblPatientName() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("label")
            lblPatientName = ctrl
            ctrl.ID = "lblPatientName"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Return ctrl
        End Function

        ''' <summary>
        ''' The captions Patient ID and Patient Name wrap lblPatientNo and lblPatientName in bold
        ''' tags that are split across literals. Each literal opens a b tag and the next one closes
        ''' it, so moving a label out from between them changes which text is bold.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControldivPatDetails() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            divPatDetails = ctrl
            ctrl.ID = "divPatDetails"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "color: black; margin-bottom: 1%;")
            Dim patientNoLabel, patientNameLabel As HtmlGenericControl
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    Patient ID : <b>" & vbCrLf & "                                        "))
            patientNoLabel = __BuildControllblPatientNo()
            parser.AddParsedSubObject(patientNoLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </b>Patient Name: <b>" & vbCrLf & "                                        "))
            patientNameLabel = __BuildControllblPatientName()
            parser.AddParsedSubObject(patientNameLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </b>" & vbCrLf & "                                "))
            Return ctrl
        End Function

        ''' <summary>
        ''' A wrapper div with no ID, so FindControl cannot locate it. It only sets the text colour
        ''' around divPatDetails.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control9() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "color: black;")
            Dim patientDetails As HtmlGenericControl
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            patientDetails = __BuildControldivPatDetails()
            parser.AddParsedSubObject(patientDetails)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            Return ctrl
        End Function

        ''' <summary>
        ''' Header template: one resource slice of 2813 units starting at offset 286. The repeater
        ''' instantiates it ahead of the first item when it builds its rows.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control10(ByVal container As Control)
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(286, 2813, True))
        End Sub

        ''' <summary>
        ''' Serial number literal. It renders static string 0, then data-bound slot 0, then static
        ''' string 1; both static strings are whitespace.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control15() As DataBoundLiteralControl
            ' The arguments (2, 1) size the control for two static strings and one data-bound
            ' string.
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.SetStaticString(0, vbCrLf & "                                                ")
            ctrl.SetStaticString(1, vbCrLf & "                                                ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control15
            Return ctrl
        End Function

        ''' <summary>
        ''' BindingContainer is the RepeaterItem for the current row, so this cast fails if the
        ''' literal is ever moved outside the item template.
        ''' </summary>
        Public Sub __DataBind__control15(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' Writes a row number that starts at 1: ItemIndex 0 renders 1, and ItemIndex 4 renders
            ' 5. Only the index is used, so the number does not depend on the data item's columns.
            target.SetDataBoundString(0, Convert.ToString(container.ItemIndex + 1, CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Every row gets a hidden input with the ID hidSlno. RepeaterItem is a naming container,
        ''' so the rendered names and ids still differ from row to row.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control16() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.ID = "hidSlno"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control16
            Return ctrl
        End Function

        ''' <summary>
        ''' Uses the same ItemIndex + 1 formula as __DataBind__control15, so the visible number and
        ''' the hidden value always match for a given row.
        ''' </summary>
        Public Sub __DataBinding__control16(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.ItemIndex + 1, CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' The first column. It is the only one of the nine cells without an onclick attribute, so
        ''' clicking the serial number does not call DisplayDetails.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control14() As HtmlTableCell
            Dim cell As New HtmlTableCell("td")
            CType(cell, IAttributeAccessor).SetAttribute("class", "btnTd")
            CType(cell, IAttributeAccessor).SetAttribute("style", "width: 2%;text-align:left;white-space:initial")
            ' The serial literal is added before the hidden input, so the number text renders
            ' first in the cell.
            Dim serialLiteral As DataBoundLiteralControl = __BuildControl__control15()
            Dim serialHidden As HtmlInputHidden
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(serialLiteral)
            serialHidden = __BuildControl__control16()
            parser.AddParsedSubObject(serialHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control18() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.SetStaticString(0, vbCrLf & "                                                ")
            ctrl.SetStaticString(1, vbCrLf & "                                            ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control18
            Return ctrl
        End Function

        ''' <summary>
        ''' Fills the patient number from column PT_NO. The indexer call on DataItem is late bound,
        ''' so a data item that cannot be indexed by that name fails only when the row binds.
        ''' </summary>
        Public Sub __DataBind__control18(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' Convert.ToString returns an empty string for DBNull.Value, so a missing patient
            ' number renders as a blank cell rather than throwing.
            target.SetDataBoundString(0, Convert.ToString(container.DataItem("PT_NO"), CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Eight of the nine cells, this one included, pass the clicked td element to the
        ''' client-side DisplayDetails function.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control17() As HtmlTableCell
            Dim cell As New HtmlTableCell("td")
            CType(cell, IAttributeAccessor).SetAttribute("style", "width: 10%;white-space:initial")
            CType(cell, IAttributeAccessor).SetAttribute("onclick", "DisplayDetails(this);")
            Dim valueLiteral As DataBoundLiteralControl = __BuildControl__control18()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(valueLiteral)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control20() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.SetStaticString(0, vbCrLf & "                                                ")
            ctrl.SetStaticString(1, vbCrLf & "                                            ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control20
            Return ctrl
        End Function

        Public Sub __DataBind__control20(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' The patient name from PTC_PTNAME is shown as it comes. The surgery, schedule date,
            ' start time and end time columns pass through TrimString with a limit of 30 instead.
            target.SetDataBoundString(0, Convert.ToString(container.DataItem("PTC_PTNAME"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control19() As HtmlTableCell
            Dim cell As New HtmlTableCell("td")
            CType(cell, IAttributeAccessor).SetAttribute("style", "width: 10%;white-space:initial")
            CType(cell, IAttributeAccessor).SetAttribute("onclick", "DisplayDetails(this);")
            Dim valueLiteral As DataBoundLiteralControl = __BuildControl__control20()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(valueLiteral)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control22() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.SetStaticString(0, vbCrLf & "                                                ")
            ctrl.SetStaticString(1, vbCrLf & "                                            ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control22
            Return ctrl
        End Function

        ''' <summary>
        ''' The displayed surgery text and the tooltip are set by two separate handlers: this one
        ''' fills the literal, and __DataBinding__control21 fills the title.
        ''' </summary>
        Public Sub __DataBind__control22(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' Hands SURGDESC and the limit 30 to TrimString, then converts the result for display.
            target.SetDataBoundString(0, Convert.ToString(Me.TrimString(container.DataItem("SURGDESC"), 30), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control21() As HtmlTableCell
            Dim cell As New HtmlTableCell("td")
            CType(cell, IAttributeAccessor).SetAttribute("style", "width: 10%;text-align:left;white-space:initial")
            CType(cell, IAttributeAccessor).SetAttribute("onclick", "DisplayDetails(this);")
            Dim valueLiteral As DataBoundLiteralControl = __BuildControl__control22()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(valueLiteral)
            ' The cell also has its own DataBinding handler. DataBind raises it on the cell before
            ' the child literal's handler, but the two write to different places, so their order
            ' does not change the output.
            AddHandler cell.DataBinding, AddressOf Me.__DataBinding__control21
            Return cell
        End Function

        Public Sub __DataBinding__control21(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlTableCell = CType(sender, HtmlTableCell)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' The title gets the untrimmed SURGDESC value, so hovering over the cell shows text
            ' that the limit of 30 may have cut from the visible cell.
            CType(target, IAttributeAccessor).SetAttribute("title", Convert.ToString(container.DataItem("SURGDESC"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control24() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.SetStaticString(0, vbCrLf & "                                                ")
            ctrl.SetStaticString(1, vbCrLf & "                                            ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control24
            Return ctrl
        End Function

        Public Sub __DataBind__control24(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' A DONAME equal to exactly "Dr." renders as an empty cell. Any other value, such as
            ' "Dr. A", is shown unchanged. The comparison is a late-bound = on the data item's
            ' value.
            target.SetDataBoundString(0, Convert.ToString(If(container.DataItem("DONAME") = "Dr.", "", container.DataItem("DONAME")), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control23() As HtmlTableCell
            Dim cell As New HtmlTableCell("td")
            CType(cell, IAttributeAccessor).SetAttribute("style", "width: 15%;text-align:left;white-space:initial")
            CType(cell, IAttributeAccessor).SetAttribute("onclick", "DisplayDetails(this);")
            Dim valueLiteral As DataBoundLiteralControl = __BuildControl__control24()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(valueLiteral)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control26() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.SetStaticString(0, vbCrLf & "                                                ")
            ctrl.SetStaticString(1, vbCrLf & "                                            ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control26
            Return ctrl
        End Function

        Public Sub __DataBind__control26(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' SCHEDULEDATE goes through TrimString with limit 30, the same path as the surgery
            ' text. The value's string form is whatever that call and Convert.ToString produce.
            target.SetDataBoundString(0, Convert.ToString(Me.TrimString(container.DataItem("SCHEDULEDATE"), 30), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control25() As HtmlTableCell
            Dim cell As New HtmlTableCell("td")
            CType(cell, IAttributeAccessor).SetAttribute("style", "width: 15%;text-align:left;white-space:initial")
            CType(cell, IAttributeAccessor).SetAttribute("onclick", "DisplayDetails(this);")
            Dim valueLiteral As DataBoundLiteralControl = __BuildControl__control26()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(valueLiteral)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control28() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.SetStaticString(0, vbCrLf & "                                                ")
            ctrl.SetStaticString(1, vbCrLf & "                                            ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control28
            Return ctrl
        End Function

        Public Sub __DataBind__control28(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' Looks up the column name starttime in lower case and passes it through TrimString
            ' with limit 30.
            target.SetDataBoundString(0, Convert.ToString(Me.TrimString(container.DataItem("starttime"), 30), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control27() As HtmlTableCell
            Dim cell As New HtmlTableCell("td")
            CType(cell, IAttributeAccessor).SetAttribute("style", "width: 15%;text-align:left;white-space:initial")
            CType(cell, IAttributeAccessor).SetAttribute("onclick", "DisplayDetails(this);")
            Dim valueLiteral As DataBoundLiteralControl = __BuildControl__control28()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(valueLiteral)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control30() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.SetStaticString(0, vbCrLf & "                                                ")
            ctrl.SetStaticString(1, vbCrLf & "                                            ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control30
            Return ctrl
        End Function

        Public Sub __DataBind__control30(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' Same treatment as the start time, using column endtime.
            target.SetDataBoundString(0, Convert.ToString(Me.TrimString(container.DataItem("endtime"), 30), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control29() As HtmlTableCell
            Dim cell As New HtmlTableCell("td")
            CType(cell, IAttributeAccessor).SetAttribute("style", "width: 15%;text-align:left;white-space:initial")
            CType(cell, IAttributeAccessor).SetAttribute("onclick", "DisplayDetails(this);")
            Dim valueLiteral As DataBoundLiteralControl = __BuildControl__control30()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(valueLiteral)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control32() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.SetStaticString(0, vbCrLf & "                                                ")
            ctrl.SetStaticString(1, vbCrLf & "                                            ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control32
            Return ctrl
        End Function

        Public Sub __DataBind__control32(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' DURATION is converted directly with no trimming. It is the only centred column, in
            ' the narrowest data cell at 8%.
            target.SetDataBoundString(0, Convert.ToString(container.DataItem("DURATION"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control31() As HtmlTableCell
            Dim cell As New HtmlTableCell("td")
            CType(cell, IAttributeAccessor).SetAttribute("style", "width: 8%;text-align:center;white-space:initial")
            CType(cell, IAttributeAccessor).SetAttribute("onclick", "DisplayDetails(this);")
            Dim valueLiteral As DataBoundLiteralControl = __BuildControl__control32()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(valueLiteral)
            Return cell
        End Function

        ''' <summary>
        ''' Adds the nine cells in column order. Their widths are 2 + 10 + 10 + 10 + 15 + 15 + 15 +
        ''' 15 + 8, which sums to 100%, so widening one column needs another to be narrowed to keep
        ''' the same total.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control13(ByVal cells As HtmlTableCellCollection)
            Dim serialCell As HtmlTableCell = __BuildControl__control14()
            cells.Add(serialCell)
            Dim patientNoCell As HtmlTableCell = __BuildControl__control17()
            cells.Add(patientNoCell)
            Dim patientNameCell As HtmlTableCell = __BuildControl__control19()
            cells.Add(patientNameCell)
            Dim surgeryCell As HtmlTableCell = __BuildControl__control21()
            cells.Add(surgeryCell)
            Dim doctorCell As HtmlTableCell = __BuildControl__control23()
            cells.Add(doctorCell)
            Dim scheduleDateCell As HtmlTableCell = __BuildControl__control25()
            cells.Add(scheduleDateCell)
            Dim startTimeCell As HtmlTableCell = __BuildControl__control27()
            cells.Add(startTimeCell)
            Dim endTimeCell As HtmlTableCell = __BuildControl__control29()
            cells.Add(endTimeCell)
            Dim durationCell As HtmlTableCell = __BuildControl__control31()
            cells.Add(durationCell)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control12() As HtmlTableRow
            Dim row As New HtmlTableRow()
            row.TemplateControl = Me
            ' Every item row uses the ID TrRow. Unique client ids come from the enclosing
            ' RepeaterItem, which acts as the naming container for each row.
            row.ID = "TrRow"
            __BuildControl__control13(row.Cells)
            Return row
        End Function

        ''' <summary>
        ''' Item template body, run once for each data item: whitespace, the TrRow row, then
        ''' whitespace. The bound children inside it get their values when the repeater binds that
        ''' item.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control11(ByVal container As Control)
            Dim row As HtmlTableRow
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            row = __BuildControl__control12()
            parser.AddParsedSubObject(row)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        End Sub

        ''' <summary>
        ''' The footer template writes only a closing table tag and whitespace.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control33(ByVal container As Control)
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </table>" & vbCrLf & "                                    "))
        End Sub

        ''' <summary>
        ''' No data source is set here, so the list shows rows only after a DataSource is assigned
        ''' and DataBind runs.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlRptTestStatusMainList() As Repeater
            Dim ctrl As New Repeater()
            RptTestStatusMainList = ctrl
            ctrl.TemplateControl = Me
            ' Each template wraps a builder method. When the repeater creates its controls, it
            ' instantiates them in header, items, footer order.
            ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control10))
            ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control11))
            ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control33))
            ctrl.ID = "RptTestStatusMainList"
            Return ctrl
        End Function

        ''' <summary>
        ''' Content of upd1: the patient details wrapper comes first, then the repeater inside a
        ''' full-width div, so the details line always renders above the list.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control8(ByVal container As Control)
            Dim detailsDiv As HtmlGenericControl
            Dim listRepeater As Repeater
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            detailsDiv = __BuildControl__control9()
            parser.AddParsedSubObject(detailsDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                 <div style=""width:100%;"">" & vbCrLf & "                                "))
            listRepeater = __BuildControlRptTestStatusMainList()
            parser.AddParsedSubObject(listRepeater)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </div>" & vbCrLf & "                            "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlupd1() As UpdatePanel
            Dim ctrl As New UpdatePanel()
            upd1 = ctrl
            ctrl.TemplateControl = Me
            ' This panel is nested inside UpdatePanel1. Its UpdateMode is not set here, so the
            ' default Always applies and it refreshes on every asynchronous postback.
            ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control8))
            ctrl.ID = "upd1"
            ' CObj makes this a check at run time: Mono's UpdatePanel does not implement IAttributeAccessor.
            TryCast(CObj(ctrl), IAttributeAccessor)?.SetAttribute("style", "width:100%;height:100%")
            Return ctrl
        End Function

        ''' <summary>
        ''' hidPtNo and hidBmNo are placed inside SummaryDiv, while hidBmcSlnoCommon is placed after
        ''' it closes. All three start empty.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlhidPtNo() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            hidPtNo = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidPtNo"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidBmNo() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            hidBmNo = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidBmNo"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidBmcSlnoCommon() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            hidBmcSlnoCommon = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidBmcSlnoCommon"
            Return ctrl
        End Function

        ''' <summary>
        ''' The send button is hidden with display: none, and the value send never shows on screen.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnMailSend() As HtmlInputButton
            Dim ctrl As New HtmlInputButton()
            btnMailSend = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            ctrl.Value = "send"
            ctrl.ID = "btnMailSend"
            ' Although it is hidden, its ServerClick event is registered as an asynchronous
            ' trigger on UpdatePanel1 through the control ID btnMailSend.
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            Return ctrl
        End Function

        ''' <summary>
        ''' Content of UpdatePanel1, in this order: hidHideResultRight, then SummaryDiv with the
        ''' title, close icon, a hidden Refreshing div, the search strip, and the list box holding
        ''' upd1 and a hidden No Result Found div. hidPtNo and hidBmNo follow inside SummaryDiv;
        ''' hidBmcSlnoCommon and btnMailSend come after SummaryDiv closes.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control3(ByVal container As Control)
            Dim hideResultHidden As HtmlInputHidden
            Dim titleDiv, closeButtonDiv, searchDiv As HtmlGenericControl
            Dim listPanel As UpdatePanel
            Dim patientNoHidden, bmNoHidden, bmcSlnoHidden As HtmlInputHidden
            Dim mailSendButton As HtmlInputButton
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            hideResultHidden = __BuildControlhidHideResultRight()
            parser.AddParsedSubObject(hideResultHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <div id=""SummaryDiv"" style=""width: 100%; height: 100%; padding:1px !important;box-sizing: border-box;"">" & vbCrLf & "                "))
            titleDiv = __BuildControldivTitle()
            parser.AddParsedSubObject(titleDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            closeButtonDiv = __BuildControlDivRightCloseButton11()
            parser.AddParsedSubObject(closeButtonDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div id=""divLoadStatus"" class=""divLoadStatus"" style=""display: none;"">" & vbCrLf & "                    Refreshing....</div>" & vbCrLf & "                " & vbCrLf & "                "))
            searchDiv = __BuildControldivSerachData()
            parser.AddParsedSubObject(searchDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                " & vbCrLf & "                <div class=""LGBorder"" style=""padding: 11px; margin-top:1px; "" id=""DivContentListouter"">" & vbCrLf & "                    <div id=""DivContentList"" style=""width:100%;color: Black;height:100%"">" & vbCrLf & "                        "))
            listPanel = __BuildControlupd1()
            parser.AddParsedSubObject(listPanel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </div>" & vbCrLf & "                    <div class=""cssNoContent"" id=""divNoData"" style=""display: none;text-align:center"">" & vbCrLf & "                       " & vbCrLf & "                        No Result Found !</div>" & vbCrLf & "                </div>" & vbCrLf & "                "))
            patientNoHidden = __BuildControlhidPtNo()
            parser.AddParsedSubObject(patientNoHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            bmNoHidden = __BuildControlhidBmNo()
            parser.AddParsedSubObject(bmNoHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            </div>" & vbCrLf & "            "))
            bmcSlnoHidden = __BuildControlhidBmcSlnoCommon()
            parser.AddParsedSubObject(bmcSlnoHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            mailSendButton = __BuildControlbtnMailSend()
            parser.AddParsedSubObject(mailSendButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        End Sub

        ''' <summary>
        ''' ControlID is resolved by name when the panel sets up its triggers, so renaming
        ''' btnMailSend in only one place makes that lookup fail.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control35() As AsyncPostBackTrigger
            Dim trigger As New AsyncPostBackTrigger()
            trigger.ControlID = "btnMailSend"
            ' EventName must name an event that exists on the target control; ServerClick is the
            ' click event of HtmlInputButton.
            trigger.EventName = "ServerClick"
            Return trigger
        End Function

        ''' <summary>
        ''' Only one trigger is added, for the hidden send button.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control34(ByVal triggers As UpdatePanelTriggerCollection)
            Dim mailSendTrigger As AsyncPostBackTrigger = __BuildControl__control35()
            triggers.Add(mailSendTrigger)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdatePanel1() As UpdatePanel
            Dim ctrl As New UpdatePanel()
            UpdatePanel1 = ctrl
            ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control3))
            ctrl.ID = "UpdatePanel1"
            ' Triggers are added after ContentTemplate is assigned, and both happen before the
            ' form receives the panel.
            __BuildControl__control34(ctrl.Triggers)
            Return ctrl
        End Function

        ''' <summary>
        ''' The form with ID DischargeRequest holds every server control on the page. ScriptManager1
        ''' is added first so it comes before UpdateProgess1 and UpdatePanel1.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlDischargeRequest() As HtmlForm
            Dim ctrl As New HtmlForm()
            DischargeRequest = ctrl
            ctrl.ID = "DischargeRequest"
            Dim scriptManager As ScriptManager
            Dim progress As UpdateProgress
            Dim mainPanel As UpdatePanel
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            scriptManager = __BuildControlScriptManager1()
            parser.AddParsedSubObject(scriptManager)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            progress = __BuildControlUpdateProgess1()
            parser.AddParsedSubObject(progress)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <div id=""DivContent"" style=""display: none;"">" & vbCrLf & "    </div>" & vbCrLf & "    "))
            mainPanel = __BuildControlUpdatePanel1()
            parser.AddParsedSubObject(mainPanel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal page As theatre_previouslycompletedsurgerylist_aspx)
            ' Runs before any control is created, so culture settings from the base class are
            ' already in place for the build and for the later CurrentCulture conversions in the
            ' binding handlers.
            Me.InitializeCulture()
            Dim form As HtmlForm
            Dim parser As IParserAccessor = page
            ' Opening page markup: a slice of 14799 units starting at offset 3099. That offset
            ' follows directly after the header slice, since 286 + 2813 = 3099. The closing body
            ' and html tags come from the literal after the form.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3099, 14799, True))
            form = __BuildControlDischargeRequest()
            parser.AddParsedSubObject(form)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            ' The pointer must be set before __BuildControlTree, because all three
            ' CreateResourceBasedLiteralControl calls, at offsets 0, 286 and 3099, read from this
            ' one resource.
            Me.SetStringResourcePointer(__stringResource, 0)
            Me.__BuildControlTree(Me)
            ' Adds the shared dependency list only after the tree has been built without error.
            Me.AddWrappedFileDependencies(__fileDependencies)
            ' Turns on request validation for this request. Later reads of form, query string or
            ' cookie values are then checked, and markup-like input raises an exception when it is
            ' read.
            Me.Request.ValidateInput()
        End Sub

        ''' <summary>
        ''' Returns a fixed number instead of computing one. ASP.NET uses the type hash to tie view
        ''' state to this page type, so the value has to stay the same between requests.
        ''' </summary>
        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return -1260667878
        End Function

        ''' <summary>
        ''' Passes the request straight to the base implementation, which runs the normal page life
        ''' cycle, including FrameworkInitialize.
        ''' </summary>
        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
            MyBase.ProcessRequest(context)
        End Sub

    End Class

End Namespace
