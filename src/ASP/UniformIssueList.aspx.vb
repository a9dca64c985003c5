' Builds the uniform issue list page in code. The page has a head section whose markup embeds the
' search button's client ID, and a main area inside an update panel. That area holds date and
' HR/HOD filters, a search bar, a repeater of issue rows, a save bar and summary counters. The
' constructor loads the shared markup resource and dependency list once per type.
' FrameworkInitialize then points the page at that resource and calls __BuildControlTree, which
' registers two content templates for the master page. Each template is a chain of builder methods
' that create controls, store them in fields of the base page and append them in render order,
' while per-control DataBinding handlers copy row columns from each RepeaterItem's DataItem.
Imports System.Globalization
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    ''' <summary>
    ''' Compiled page class for the uniform issue list. It builds the whole control tree in code and
    ''' inherits page logic from Laundry_UniformIssueList. Static markup is not held as inline
    ''' strings; it is read as byte ranges out of one shared string resource. The ranges below must
    ''' stay contiguous and in order.
    ''' </summary>
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class laundry_uniformissuelist_aspx
        Inherits Global.Laundry_UniformIssueList
        Implements System.Web.SessionState.IRequiresSessionState

        ''' <summary>
        ''' Raised after the first constructor run so that later page instances skip reloading the
        ''' resource and the dependency list. Being Shared, it is one value for every instance of
        ''' this type in the application domain.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' Holds the markup resource read once in the constructor. FrameworkInitialize hands it to
        ''' SetStringResourcePointer, and every WriteUTF8ResourceString and
        ''' CreateResourceBasedLiteralControl call below reads its byte offsets from it.
        ''' </summary>
        Private Shared __stringResource As Object
        ''' <summary>
        ''' Wrapped form of the eight source paths listed in the constructor. It is built once and
        ''' attached to every request in FrameworkInitialize.
        ''' </summary>
        Private Shared __fileDependencies As Object

        <DebuggerNonUserCode()>
        Public Sub New()
            ' The app-relative path is assigned on every instance, while only the resource and the
            ' dependency list below are cached across instances.
            Me.AppRelativeVirtualPath = "~/Laundry/UniformIssueList.aspx"
            ' The block runs on the first construction; after it, __initialized keeps later
            ' instances from repeating the resource read and the path list.
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                ' New String(7) declares an upper bound of 7, so the array has eight slots,
                ' indices 0 through 7, one for each path assigned next.
                Dim dependencies As String() = New String(7) {}
                dependencies(0) = "~/Laundry/UniformIssueList.aspx"
                ' The master page and both user controls are listed together with their code
                ' files. The master path must agree with the MasterPageFile set in
                ' __BuildControlTree.
                dependencies(1) = "~/Laundry/LaundyHome.master"
                dependencies(2) = "~/Laundry/LaundyHome.master.vb"
                dependencies(3) = "~/UIComponents/Alerts.ascx"
                dependencies(4) = "~/UIComponents/Alerts.ascx.vb"
                dependencies(5) = "~/UIComponents/ToolBar.ascx"
                dependencies(6) = "~/UIComponents/ToolBar.ascx.vb"
                dependencies(7) = "~/Laundry/UniformIssueList.aspx.vb"
                ' GetWrappedFileDependencies turns the plain path array into the object that
                ' AddWrappedFileDependencies accepts later in FrameworkInitialize.
                __fileDependencies = GetWrappedFileDependencies(dependencies)
                ' Set only after both shared values are assigned, so the flag is never raised
                ' while either is still unset.
                __initialized = True
            End If
            ' This runs on every construction, outside the one-time block. ScriptTimeout is
            ' measured in seconds, so 30,000,000 lets a request run about 347 days (30,000,000 /
            ' 86,400) before the server may stop it.
            Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' Returning False stops the framework from binding Page_Load and similar methods by name.
        ''' Page event handlers in the base class must therefore be attached explicitly, for example
        ''' with Handles clauses.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
            Get
                Return False
            End Get
        End Property

        <DebuggerNonUserCode()>
        Private Sub __BuildControlContent1(ByVal __ctrl As Control)
            ' The head placeholder gets a render delegate instead of child controls. Its markup is
            ' written directly when the placeholder renders, so __RenderContent1 runs only at
            ' render time, after both content templates have been built.
            __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf __RenderContent1))
        End Sub

        ''' <summary>
        ''' Writes the head markup as two resource slices with btnSearch's client ID spliced between
        ''' them: bytes 0 to 6725, then the ID, then 31982 bytes starting at 6726. btnSearch is
        ''' created in the other content template, so its ClientID can only be resolved here because
        ''' rendering happens after the whole tree exists.
        ''' </summary>
        Private Sub __RenderContent1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
            Me.WriteUTF8ResourceString(__w, 0, 6726, True)
            __w.Write(btnSearch.ClientID)
            ' 6726 + 31982 = 38708, which is exactly the offset read next by
            ' __BuildControlDivResultEntry. Resizing either slice means shifting every later
            ' offset in this class.
            Me.WriteUTF8ResourceString(__w, 6726, 31982, True)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnCounterChange() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            ' Each named builder stores its new control in the matching field of the base page
            ' before configuring it. Page code then works with these controls through those
            ' fields.
            btnCounterChange = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "btnCounterChange"
            ' The box is hidden with CSS rather than type=hidden, so it still renders as a text
            ' input. Client script can set it, and browsers still post its value with the form.
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtFRMdate() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            txtFRMdate = ctrl
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtFRMdate"
            ctrl.Name = "txtFRMdate"
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "width: 15%;" & vbCrLf & "                    margin-left: 5px;")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("placeholder", "dd/mm/yyyy")
            ' NewCal receives a fixed client ID, ContentPlaceHolder1_txtFRMdate. The calendar
            ' script finds the box only while it renders under exactly that ID, so renaming the
            ' placeholder or moving the box into another naming container requires updating this
            ' string. The ddmmyyyy argument matches the dd/mm/yyyy placeholder.
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("onclick", "javascript:NewCal('ContentPlaceHolder1_txtFRMdate','ddmmyyyy')")
            ' Tab index 1 is also used by txtRequestedBy, and 2 by txtEmployee. Browsers order
            ' equal values by document position, so these date boxes, which render first, come
            ' before the filter boxes.
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("tabindex", "1")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidFrmDate() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            hidFrmDate = ctrl
            ' No initial value is set here. On a postback the field holds whatever the browser
            ' posted for it, and it renders right after txtFRMdate inside DivResultEntry.
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidFrmDate"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtTOdate() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            txtTOdate = ctrl
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtTOdate"
            ctrl.Name = "txtTOdate"
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "width: 15%;" & vbCrLf & "                    margin-left: 5px;")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("placeholder", "dd/mm/yyyy")
            ' Same fixed-ID rule as the From box: NewCal looks for ContentPlaceHolder1_txtTOdate,
            ' which must match this control's rendered client ID.
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("onclick", "javascript:NewCal('ContentPlaceHolder1_txtTOdate','ddmmyyyy')")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("tabindex", "2")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidToDate() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            hidToDate = ctrl
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidToDate"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnSearchDate() As HtmlInputButton
            Dim ctrl As New HtmlInputButton()
            btnSearchDate = ctrl
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            ctrl.ID = "btnSearchDate"
            ' Because the type is button, the browser does not submit the form on click. The Show
            ' button acts through the client function callSearch(), and this builder attaches no
            ' server click handler.
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("onclick", "callSearch();")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "width:70px")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            ctrl.Value = "Show"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDivResultEntry() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            DivResultEntry = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "DivResultEntry"
            ' Absolute positioning with a negative top margin of 36px takes the date block out of
            ' normal flow, so it overlays the area just above where it is placed in the markup.
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "margin-top: -36px;position:absolute;  margin-left: 21%;" & vbCrLf & "                width: 45%;")
            Dim fromDate As HtmlInputText
            Dim fromDateHidden As HtmlInputHidden
            Dim toDate As HtmlInputText
            Dim toDateHidden As HtmlInputHidden
            Dim searchDate As HtmlInputButton
            ' Children are appended through IParserAccessor in the order they render. The
            ' LiteralControl pieces carry the From and To labels and the whitespace between
            ' inputs.
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <span id="""" class=""UserName"" style=""cursor: default; margin-left: 10px; font-size: 12px;" & vbCrLf & "                    padding-right: 5px; font-weight: bold;  "">From</span>" & vbCrLf & "                "))
            fromDate = __BuildControltxtFRMdate()
            parser.AddParsedSubObject(fromDate)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            fromDateHidden = __BuildControlhidFrmDate()
            parser.AddParsedSubObject(fromDateHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <span id="""" class=""UserName"" style=""cursor: default; margin-left: 10px; font-size: 12px;" & vbCrLf & "                    padding-right: 5px; font-weight: bold;  "">To</span>" & vbCrLf & "                "))
            toDate = __BuildControltxtTOdate()
            parser.AddParsedSubObject(toDate)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            toDateHidden = __BuildControlhidToDate()
            parser.AddParsedSubObject(toDateHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            searchDate = __BuildControlbtnSearchDate()
            parser.AddParsedSubObject(searchDate)
            ' The closing markup comes from the resource: 296 bytes from offset 38708, where the
            ' head's second slice ended. The next slice starts at 38708 + 296 = 39004, in the
            ' repeater header.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(38708, 296, True))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlRDBHR() As RadioButton
            Dim ctrl As New RadioButton()
            RDBHR = ctrl
            ctrl.TemplateControl = Me
            ' ApplyStyleSheetSkin applies any RadioButton skin from the page's stylesheet theme
            ' first. The properties set after it override the skin's values.
            ctrl.ApplyStyleSheetSkin(Me)
            ' RDBHR shares GroupName HRHOD with RDBHOD, so the browser lets only one of the pair
            ' be checked. HR starts checked on first render.
            ctrl.GroupName = "HRHOD"
            ' AutoPostBack posts back as soon as the selection changes. The button sits inside
            ' UpdatePanel2, whose ChildrenAsTriggers defaults to true, so that postback refreshes
            ' the panel asynchronously rather than the whole page.
            ctrl.AutoPostBack = True
            ctrl.Checked = True
            ctrl.Text = "HR"
            ctrl.ID = "RDBHR"
            ' TabIndex -1 removes both HR/HOD options from keyboard tab order, leaving tab stops
            ' on the text boxes and buttons.
            ctrl.TabIndex = -1
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlRDBHOD() As RadioButton
            Dim ctrl As New RadioButton()
            RDBHOD = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.GroupName = "HRHOD"
            ctrl.AutoPostBack = True
            ctrl.Text = "HOD"
            ctrl.ID = "RDBHOD"
            ctrl.TabIndex = -1
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtRequestedBy() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            ' This free-text box is followed in __BuildControl__control2 by two hidden fields,
            ' txtRequestedByActiveList and txtRequestedByHideList. The three are separate
            ' controls, linked only by their position in the markup and their IDs.
            txtRequestedBy = ctrl
            ctrl.TemplateControl = Me
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtRequestedBy"
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("tabindex", "1")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            ctrl.Value = ""
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("placeholder", "HR/HOD Name")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "margin-left: 1%; width: 13%;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtRequestedByActiveList() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ' Starts with no value and renders as type=hidden. Its posted value is whatever the
            ' browser sends for it.
            txtRequestedByActiveList = ctrl
            ctrl.TemplateControl = Me
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "txtRequestedByActiveList"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtRequestedByHideList() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            txtRequestedByHideList = ctrl
            ctrl.TemplateControl = Me
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "txtRequestedByHideList"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtEmployee() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            ' The same pattern as the requested-by box: a visible text box followed by
            ' txtEmployeeActiveList and txtEmployeeHideList.
            txtEmployee = ctrl
            ctrl.TemplateControl = Me
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ' Size writes the size attribute, but the inline width of 13% set below governs the
            ' rendered width in browsers.
            ctrl.Size = 20
            ctrl.ID = "txtEmployee"
            ctrl.Value = ""
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Employe")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("tabindex", "2")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "margin-left: 1%; width: 13%;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtEmployeeActiveList() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            txtEmployeeActiveList = ctrl
            ctrl.TemplateControl = Me
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "txtEmployeeActiveList"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtEmployeeHideList() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            txtEmployeeHideList = ctrl
            ctrl.TemplateControl = Me
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "txtEmployeeHideList"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtDocNo() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            txtDocNo = ctrl
            ctrl.TemplateControl = Me
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.Size = 10
            ' Returning NumbersOnly's result from onkeypress lets that function cancel a keystroke
            ' by returning false. The same filter is used on txtIssued in every repeater row.
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
            ' Tab indexes across the page run 1 and 2 for the date and name boxes, 5 here, 6 for
            ' Search and Clear, 7 for each row's entry box, then 8 for Save and 9 for Cancel.
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("tabindex", "5")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            ctrl.ID = "txtDocNo"
            ctrl.Value = ""
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Doc#")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "margin-left: 1%;" & vbCrLf & "                                    width: 13%;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnSearch() As Button
            Dim ctrl As New Button()
            ' btnSearch is the control whose ClientID __RenderContent1 writes into the head
            ' markup, so its field must be assigned before rendering begins.
            btnSearch = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("Style", "cursor: pointer; margin-left: 1%;")
            ' The caption advertises Alt+R, but the actual modifier keys for an access key are
            ' chosen by the browser.
            ctrl.AccessKey = "R"
            ctrl.ID = "btnSearch"
            ctrl.CssClass = "NewButton"
            ' Search and Clear share TabIndex 6. Equal indexes fall back to document order, so
            ' Search comes before Clear.
            ctrl.TabIndex = 6
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            ctrl.Text = "Search[Alt+R]"
            ' Width and Height are pixel Units, 90 by 29, the same as the Clear button, so the two
            ' buttons line up.
            ctrl.Width = New Unit(90.0R, UnitType.Pixel)
            ctrl.Height = New Unit(29.0R, UnitType.Pixel)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnClear() As Button
            ' Unlike the client-only Show button, Search and Clear are server submit buttons.
            ' Because they sit inside UpdatePanel2, their clicks become partial postbacks.
            Dim ctrl As New Button()
            btnClear = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("Style", "cursor: pointer; margin-left: 1%;")
            ctrl.ID = "btnClear"
            ctrl.CssClass = "NewButton"
            ctrl.TabIndex = 6
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            ctrl.AccessKey = "C"
            ctrl.Width = New Unit(90.0R, UnitType.Pixel)
            ctrl.Height = New Unit(29.0R, UnitType.Pixel)
            ctrl.Text = "Clear[Alt+C]"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control3(ByVal __ctrl As Control)
            ' The repeater header is a single resource slice, 2451 bytes from 39004, ending at
            ' 41455, where the main content's next slice begins. Item rows open with <tr> and the
            ' footer writes only </table>, so the table's opening tag and header row must come
            ' from this slice.
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(39004, 2451, True))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As DataBoundLiteralControl
            ' With two static strings and one bound slot, the control renders static 0, then the
            ' bound value, then static 1. Here static 0 opens the row and its first cell, and the
            ' bound value is the row number.
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                            <tr>" & vbCrLf & "                                  <td align=""left"">" & vbCrLf & "                                    " & vbCrLf & "                                    ")
            ctrl.SetStaticString(1, vbCrLf & "                                    ")
            AddHandler ctrl.DataBinding, AddressOf __DataBind__control5
            Return ctrl
        End Function

        ''' <summary>
        ''' The row number is ItemIndex + 1 because ItemIndex counts from zero; the third row has
        ''' ItemIndex 2 and shows 3. The number comes from the row's position, not from the data, so
        ''' any reordering of the source renumbers the rows.
        ''' </summary>
        Public Sub __DataBind__control5(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = DirectCast(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = DirectCast(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(container.ItemIndex + 1, CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ' IDs such as hidListSerial repeat in every row. Each RepeaterItem is a naming
            ' container, so the rendered names stay unique per row, and code can locate a row's
            ' copy with FindControl on that item.
            ctrl.ID = "hidListSerial"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control6
            Return ctrl
        End Function

        ''' <summary>
        ''' Runs when the row binds. DataItem is late-bound and indexed by column name, so the bound
        ''' source must supply a Serial column. A DBNull or Nothing value becomes an empty string
        ''' through Convert.ToString.
        ''' </summary>
        Public Sub __DataBinding__control6(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = DirectCast(sender, HtmlInputHidden)
            Dim container As RepeaterItem = DirectCast(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("Serial"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                </td>" & vbCrLf & "                             " & vbCrLf & "                              " & vbCrLf & "                                <td align=""center"">" & vbCrLf & "                                    ")
            ctrl.SetStaticString(1, vbCrLf & "                                    ")
            AddHandler ctrl.DataBinding, AddressOf __DataBind__control7
            Return ctrl
        End Function

        ''' <summary>
        ''' SLno is bound twice, once here as visible cell text and once into hidSLno, so the
        ''' displayed value and the posted value come from the same column.
        ''' </summary>
        Public Sub __DataBind__control7(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = DirectCast(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = DirectCast(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(container.DataItem("SLno"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control8() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidSLno"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control8
            Return ctrl
        End Function

        Public Sub __DataBinding__control8(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = DirectCast(sender, HtmlInputHidden)
            Dim container As RepeaterItem = DirectCast(target.BindingContainer, RepeaterItem)
            ' The posted copy of SLno. Each row's hidden SLno lets code that reads the rows after
            ' a postback tell them apart by this value.
            target.Value = Convert.ToString(container.DataItem("SLno"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control9() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                </td>" & vbCrLf & "                                 " & vbCrLf & "                                <td align=""center"">" & vbCrLf & "                                    ")
            ctrl.SetStaticString(1, vbCrLf & "                                    ")
            AddHandler ctrl.DataBinding, AddressOf __DataBind__control9
            Return ctrl
        End Function

        ''' <summary>
        ''' Formats the reference date for display with the fixed pattern dd/MM/yyyy through
        ''' GenFunction. CDate needs a value convertible to Date, so a DBNull in URD_REFDATE raises
        ''' InvalidCastException and stops the bind.
        ''' </summary>
        Public Sub __DataBind__control9(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = DirectCast(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = DirectCast(target.BindingContainer, RepeaterItem)
            ' A new GenFunction instance is created for every row that binds.
            Dim functions As New Global.GenFunction()
            target.SetDataBoundString(0, functions.GetDateString(CDate(container.DataItem("URD_REFDATE")), "dd/MM/yyyy"))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control10() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "Hidden1"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control10
            Return ctrl
        End Function

        ''' <summary>
        ''' The hidden copy is converted with the current culture instead of the dd/MM/yyyy pattern.
        ''' Its text format therefore follows the request culture and can differ from the visible
        ''' date in the same row.
        ''' </summary>
        Public Sub __DataBinding__control10(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = DirectCast(sender, HtmlInputHidden)
            Dim container As RepeaterItem = DirectCast(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("URD_REFDATE"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control11() As Label
            Dim ctrl As New Label()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "LBLHRHODname"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control11
            Return ctrl
        End Function

        ''' <summary>
        ''' Text and ToolTip get the same value. The surrounding cell caps its width at 125px with
        ''' hidden overflow and an ellipsis, so a long name is cut visually while the tooltip still
        ''' shows it in full.
        ''' </summary>
        Public Sub __DataBinding__control11(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As Label = DirectCast(sender, Label)
            Dim container As RepeaterItem = DirectCast(target.BindingContainer, RepeaterItem)
            target.Text = Convert.ToString(container.DataItem("HRHODname"), CultureInfo.CurrentCulture)
            target.ToolTip = Convert.ToString(container.DataItem("HRHODname"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control12() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hiHRHODname"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control12
            Return ctrl
        End Function

        Public Sub __DataBinding__control12(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = DirectCast(sender, HtmlInputHidden)
            Dim container As RepeaterItem = DirectCast(target.BindingContainer, RepeaterItem)
            ' The name is kept in a hidden field next to the code bound from HRHODcode, so both
            ' values are posted with the row.
            target.Value = Convert.ToString(container.DataItem("HRHODname"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control13() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hiHRHODCode"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control13
            Return ctrl
        End Function

        Public Sub __DataBinding__control13(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = DirectCast(sender, HtmlInputHidden)
            Dim container As RepeaterItem = DirectCast(target.BindingContainer, RepeaterItem)
            ' The column name HRHODcode differs in case from the control ID hiHRHODCode. Only the
            ' DataItem lookup uses the column name.
            target.Value = Convert.ToString(container.DataItem("HRHODcode"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control14() As Label
            Dim ctrl As New Label()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "LBLDeptName"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control14
            Return ctrl
        End Function

        ''' <summary>
        ''' Same Text-and-ToolTip pairing as the HR/HOD name, inside a cell capped at 75px with
        ''' ellipsis overflow.
        ''' </summary>
        Public Sub __DataBinding__control14(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As Label = DirectCast(sender, Label)
            Dim container As RepeaterItem = DirectCast(target.BindingContainer, RepeaterItem)
            target.Text = Convert.ToString(container.DataItem("DeptName"), CultureInfo.CurrentCulture)
            target.ToolTip = Convert.ToString(container.DataItem("DeptName"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control15() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidDeptName"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control15
            Return ctrl
        End Function

        Public Sub __DataBinding__control15(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = DirectCast(sender, HtmlInputHidden)
            Dim container As RepeaterItem = DirectCast(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("DeptName"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control16() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidDeptCode"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control16
            Return ctrl
        End Function

        Public Sub __DataBinding__control16(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = DirectCast(sender, HtmlInputHidden)
            Dim container As RepeaterItem = DirectCast(target.BindingContainer, RepeaterItem)
            ' The department code travels in a hidden field beside the visible name, so the two
            ' are posted together for each row.
            target.Value = Convert.ToString(container.DataItem("DeptCode"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control18() As Label
            Dim ctrl As New Label()
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "LBLempName"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control18
            Return ctrl
        End Function

        Public Sub __DataBinding__control18(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As Label = DirectCast(sender, Label)
            Dim container As RepeaterItem = DirectCast(target.BindingContainer, RepeaterItem)
            ' Text and ToolTip both carry EmpName. The enclosing TCemp cell clips at 150px with an
            ' ellipsis, so the tooltip shows the full name.
            target.Text = Convert.ToString(container.DataItem("EmpName"), CultureInfo.CurrentCulture)
            target.ToolTip = Convert.ToString(container.DataItem("EmpName"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control19() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidEmpName"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control19
            Return ctrl
        End Function

        Public Sub __DataBinding__control19(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = DirectCast(sender, HtmlInputHidden)
            Dim container As RepeaterItem = DirectCast(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("EmpName"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control20() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidEmpCode"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control20
            Return ctrl
        End Function

        Public Sub __DataBinding__control20(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = DirectCast(sender, HtmlInputHidden)
            Dim container As RepeaterItem = DirectCast(target.BindingContainer, RepeaterItem)
            ' Posts the employee code with the row, next to the employee name field.
            target.Value = Convert.ToString(container.DataItem("EmpCode"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Unlike the other cells, the employee cell is a server-side HtmlTableCell with the ID
        ''' TCemp, so every row has its own TCemp control whose properties can be changed from code.
        ''' It renders its own &lt;td&gt; and &lt;/td&gt; around its three children.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control17() As HtmlTableCell
            Dim ctrl As New HtmlTableCell("td")
            ctrl.TemplateControl = Me
            ctrl.ID = "TCemp"
            ctrl.Align = "left"
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "max-width: 150px; overflow: hidden;" & vbCrLf & "                                    text-overflow: ellipsis;")
            Dim empNameLabel As Label
            Dim empNameHidden As HtmlInputHidden, empCodeHidden As HtmlInputHidden
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            empNameLabel = __BuildControl__control18()
            parser.AddParsedSubObject(empNameLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            empNameHidden = __BuildControl__control19()
            parser.AddParsedSubObject(empNameHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            empCodeHidden = __BuildControl__control20()
            parser.AddParsedSubObject(empCodeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Return ctrl
        End Function

        ''' <summary>
        ''' Opens the item-name cell right after TCemp's closing tag. That cell is closed by the
        ''' first static string of __BuildControl__control24, so these pieces form valid rows only
        ''' in this sequence.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control21() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                <td  >" & vbCrLf & "                                    ")
            ctrl.SetStaticString(1, vbCrLf & "                                    ")
            AddHandler ctrl.DataBinding, AddressOf __DataBind__control21
            Return ctrl
        End Function

        Public Sub __DataBind__control21(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = DirectCast(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = DirectCast(target.BindingContainer, RepeaterItem)
            ' The item name appears as plain text with no width cap, unlike the name columns,
            ' which clip with an ellipsis.
            target.SetDataBoundString(0, Convert.ToString(container.DataItem("ItemName"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control22() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidItemName"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control22
            Return ctrl
        End Function

        Public Sub __DataBinding__control22(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = DirectCast(sender, HtmlInputHidden)
            Dim container As RepeaterItem = DirectCast(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("ItemName"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control23() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidItemCode"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control23
            Return ctrl
        End Function

        Public Sub __DataBinding__control23(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = DirectCast(sender, HtmlInputHidden)
            Dim container As RepeaterItem = DirectCast(target.BindingContainer, RepeaterItem)
            ' The item code travels only in this hidden field; the row displays the item name but
            ' not the code.
            target.Value = Convert.ToString(container.DataItem("ItemCode"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control24() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                </td>" & vbCrLf & "                                <td  >" & vbCrLf & "                                    ")
            ctrl.SetStaticString(1, vbCrLf & "                                    ")
            AddHandler ctrl.DataBinding, AddressOf __DataBind__control24
            Return ctrl
        End Function

        Public Sub __DataBind__control24(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = DirectCast(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = DirectCast(target.BindingContainer, RepeaterItem)
            ' Shows the requested quantity. The same column is copied into hidQty so that it is
            ' posted with the row.
            target.SetDataBoundString(0, Convert.ToString(container.DataItem("Qty"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control25() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidQty"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control25
            Return ctrl
        End Function

        Public Sub __DataBinding__control25(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = DirectCast(sender, HtmlInputHidden)
            Dim container As RepeaterItem = DirectCast(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("Qty"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control26() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                </td>" & vbCrLf & "                                <td  >" & vbCrLf & "                                    ")
            ctrl.SetStaticString(1, vbCrLf & "                                    ")
            AddHandler ctrl.DataBinding, AddressOf __DataBind__control26
            Return ctrl
        End Function

        Public Sub __DataBind__control26(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = DirectCast(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = DirectCast(target.BindingContainer, RepeaterItem)
            ' Shows the quantity already issued. Together with Qty, it is the input to the balance
            ' computed two cells later.
            target.SetDataBoundString(0, Convert.ToString(container.DataItem("IssuedQty"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control27() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidIssuedQty"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control27
            Return ctrl
        End Function

        Public Sub __DataBinding__control27(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = DirectCast(sender, HtmlInputHidden)
            Dim container As RepeaterItem = DirectCast(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("IssuedQty"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control28() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                </td>" & vbCrLf & "                                <td >" & vbCrLf & "                                    ")
            ctrl.SetStaticString(1, vbCrLf & "                                    ")
            AddHandler ctrl.DataBinding, AddressOf __DataBind__control28
            Return ctrl
        End Function

        ''' <summary>
        ''' The balance is Qty minus IssuedQty, computed with late binding on the two column values;
        ''' for example, Qty 10 and IssuedQty 4 give 6. The same expression fills hidBalanceQty, so
        ''' the visible balance and the hidden balance always agree for a row.
        ''' </summary>
        Public Sub __DataBind__control28(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = DirectCast(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = DirectCast(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(container.DataItem("Qty") - container.DataItem("IssuedQty"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control29() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidBalanceQty"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control29
            Return ctrl
        End Function

        Public Sub __DataBinding__control29(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = DirectCast(sender, HtmlInputHidden)
            Dim container As RepeaterItem = DirectCast(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("Qty") - container.DataItem("IssuedQty"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Per-row entry box that is not data-bound, so every row starts empty when the repeater
        ''' binds. Key presses go through NumbersOnly and key-ups through CheckGreater, both client
        ''' functions.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control30() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            ctrl.TemplateControl = Me
            ctrl.ID = "txtIssued"
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "text-align: right; margin-top: 5px;")
            ctrl.Size = 10
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("tabindex", "7")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("onkeyup", "CheckGreater(event);")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            ctrl.Value = ""
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Current Qty")
            Return ctrl
        End Function

        ''' <summary>
        ''' The client handler's result is not returned, so PrintInfo(this) runs and the image
        ''' button then still posts back to the server. TabIndex -1 keeps it out of tab order.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control31() As ImageButton
            Dim ctrl As New ImageButton()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "imgHistory"
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 0px")
            ctrl.CssClass = "NewButton"
            ctrl.TabIndex = -1
            ctrl.ImageUrl = "../Img/26.png"
            ctrl.ToolTip = "Item Wise History"
            ctrl.OnClientClick = "PrintInfo(this);"
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds one repeater row and is called once per item. Controls are appended in the column
        ''' order of the rendered table: number and serial, SLno, reference date, HR/HOD name,
        ''' department, employee, item, quantity, issued, balance, entry box, history button.
        ''' Literal fragments and the static strings of the bound literals supply the &lt;td&gt;
        ''' boundaries between them, so moving any call shifts cells out of their columns.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control4(ByVal __ctrl As Control)
            Dim rowNumber As DataBoundLiteralControl = __BuildControl__control5()
            Dim deptNameLabel As Label
            Dim deptNameHidden As HtmlInputHidden, deptCodeHidden As HtmlInputHidden
            Dim employeeCell As HtmlTableCell
            Dim itemNameLiteral As DataBoundLiteralControl
            Dim itemNameHidden As HtmlInputHidden, itemCodeHidden As HtmlInputHidden
            Dim qtyLiteral As DataBoundLiteralControl
            Dim qtyHidden As HtmlInputHidden
            Dim issuedQtyLiteral As DataBoundLiteralControl
            Dim serialHidden As HtmlInputHidden, issuedQtyHidden As HtmlInputHidden
            Dim balanceQtyLiteral As DataBoundLiteralControl
            Dim balanceQtyHidden As HtmlInputHidden
            Dim issuedText As HtmlInputText
            Dim historyButton As ImageButton
            Dim slNoLiteral As DataBoundLiteralControl
            Dim slNoHidden As HtmlInputHidden
            Dim refDateLiteral As DataBoundLiteralControl
            Dim refDateHidden As HtmlInputHidden
            Dim hrHodNameLabel As Label
            Dim hrHodNameHidden As HtmlInputHidden, hrHodCodeHidden As HtmlInputHidden
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(rowNumber)
            ' hidListSerial shares the first cell with the row number. That cell closes only when
            ' the first static string of control7 is written.
            serialHidden = __BuildControl__control6()
            parser.AddParsedSubObject(serialHidden)
            slNoLiteral = __BuildControl__control7()
            parser.AddParsedSubObject(slNoLiteral)
            slNoHidden = __BuildControl__control8()
            parser.AddParsedSubObject(slNoHidden)
            refDateLiteral = __BuildControl__control9()
            parser.AddParsedSubObject(refDateLiteral)
            refDateHidden = __BuildControl__control10()
            parser.AddParsedSubObject(refDateHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td align=""left"" style=""max-width: 125px; overflow: hidden; text-overflow: ellipsis;"">" & vbCrLf & "                                    "))
            hrHodNameLabel = __BuildControl__control11()
            parser.AddParsedSubObject(hrHodNameLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            hrHodNameHidden = __BuildControl__control12()
            parser.AddParsedSubObject(hrHodNameHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            hrHodCodeHidden = __BuildControl__control13()
            parser.AddParsedSubObject(hrHodCodeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td align=""left"" style=""max-width: 75px; overflow: hidden; text-overflow: ellipsis;"">" & vbCrLf & "                                    "))
            deptNameLabel = __BuildControl__control14()
            parser.AddParsedSubObject(deptNameLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            deptNameHidden = __BuildControl__control15()
            parser.AddParsedSubObject(deptNameHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            deptCodeHidden = __BuildControl__control16()
            parser.AddParsedSubObject(deptCodeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                "))
            ' The employee cell writes its own closing tag, so the next piece, control21, starts
            ' directly with a new <td>.
            employeeCell = __BuildControl__control17()
            parser.AddParsedSubObject(employeeCell)
            itemNameLiteral = __BuildControl__control21()
            parser.AddParsedSubObject(itemNameLiteral)
            itemNameHidden = __BuildControl__control22()
            parser.AddParsedSubObject(itemNameHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            itemCodeHidden = __BuildControl__control23()
            parser.AddParsedSubObject(itemCodeHidden)
            qtyLiteral = __BuildControl__control24()
            parser.AddParsedSubObject(qtyLiteral)
            qtyHidden = __BuildControl__control25()
            parser.AddParsedSubObject(qtyHidden)
            issuedQtyLiteral = __BuildControl__control26()
            parser.AddParsedSubObject(issuedQtyLiteral)
            issuedQtyHidden = __BuildControl__control27()
            parser.AddParsedSubObject(issuedQtyHidden)
            balanceQtyLiteral = __BuildControl__control28()
            parser.AddParsedSubObject(balanceQtyLiteral)
            balanceQtyHidden = __BuildControl__control29()
            parser.AddParsedSubObject(balanceQtyHidden)
            ' Closes the balance cell opened by control28 and opens the nowrap cell for the entry
            ' box.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td    nowrap>" & vbCrLf & "                                    "))
            issuedText = __BuildControl__control30()
            parser.AddParsedSubObject(issuedText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                  <td width=""10px"" align=""right"" nowrap>" & vbCrLf & "                                    "))
            historyButton = __BuildControl__control31()
            parser.AddParsedSubObject(historyButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                            </tr>" & vbCrLf & "                        "))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control32(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            ' The footer only closes the table. Its opening tag is expected from the header slice,
            ' so the header and footer must change together.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </table>" & vbCrLf & "                        "))
        End Sub

        ''' <summary>
        ''' Header, item and footer templates are wired as compiled builders. No alternating or
        ''' separator template is set, so every data row uses the item template. The Repeater emits
        ''' no markup of its own, so every table tag comes from these templates.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlrptItemSelection() As Repeater
            Dim ctrl As New Repeater()
            rptItemSelection = ctrl
            ctrl.TemplateControl = Me
            ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control3))
            ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control4))
            ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control32))
            ctrl.ID = "rptItemSelection"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlinfodiv() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            infodiv = ctrl
            ctrl.TemplateControl = Me
            ' Starts displayed (display: block) with its fixed message. As a server control stored
            ' in infodiv, its attributes can be changed from page code on each request.
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "cssNoContent")
            ctrl.ID = "infodiv"
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "margin-top: 59px; display: block")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                No Data Found !"))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlcmdSave() As Button
            Dim ctrl As New Button()
            cmdSave = ctrl
            ' Keeps the default submit behavior, so it renders as an input of type submit.
            ' AccessKey S matches the Alt+S in its caption.
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "cmdSave"
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("Style", "width: 100px;height:30px; cursor: pointer; margin-top:7px;")
            ctrl.Text = "Save[Alt+S]"
            ctrl.TabIndex = 8
            ctrl.CssClass = "NewButton"
            ctrl.AccessKey = "S"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlcmdCancel() As Button
            Dim ctrl As New Button()
            cmdCancel = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "cmdCancel"
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("Style", "width: 100px;height:30px; cursor: pointer;")
            ctrl.TabIndex = 9
            ctrl.Text = "Cancel"
            ctrl.CssClass = "NewButton"
            ' UseSubmitBehavior False renders an input of type button whose click calls the
            ' framework postback script, so Cancel posts back without acting as a form submit.
            ctrl.UseSubmitBehavior = False
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDivBottomSave() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            DivBottomSave = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "DivBottomSave"
            ' The save bar takes the full width and right-aligns its two buttons. It renders after
            ' the repeater wrapper inside the update panel.
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "text-align: right; background-color: #dfdfdf;z-index:0; height: 40px; width: 100%;" & vbCrLf & "                    padding: 0px; bottom: 30px; box-sizing:border-box; ")
            Dim saveButton As Button, cancelButton As Button
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            saveButton = __BuildControlcmdSave()
            parser.AddParsedSubObject(saveButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            cancelButton = __BuildControlcmdCancel()
            parser.AddParsedSubObject(cancelButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivHr() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            divHr = ctrl
            ctrl.TemplateControl = Me
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "SummaryCount HrSub")
            ctrl.ID = "divHr"
            Dim parser As IParserAccessor = ctrl
            ' Each summary count starts as the literal text 0. These are server-side divs stored
            ' in fields, so their content can be replaced on a postback.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        0"))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlradHr() As RadioButton
            Dim ctrl As New RadioButton()
            radHr = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ' radHr, radHod and rdbTotal share the GroupName Summery, so at most one of them is
            ' checked at a time. All three are hidden with display: none, so their state is
            ' changed by script or by code rather than by direct clicks.
            ctrl.GroupName = "Summery"
            ctrl.ID = "radHr"
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("Style", "display: none;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivHod() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            divHod = ctrl
            ctrl.TemplateControl = Me
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "SummaryCount HodSub")
            ctrl.ID = "divHod"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        0"))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlradHod() As RadioButton
            Dim ctrl As New RadioButton()
            radHod = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.GroupName = "Summery"
            ctrl.ID = "radHod"
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("Style", "display: none;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivtotReq() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            divtotReq = ctrl
            ctrl.TemplateControl = Me
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "SummaryCount tot")
            ctrl.ID = "divtotReq"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        0"))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlrdbTotal() As RadioButton
            Dim ctrl As New RadioButton()
            rdbTotal = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.GroupName = "Summery"
            ctrl.ID = "rdbTotal"
            ' rdbTotal is checked when the tree is built, so Total is the selected summary on
            ' first render.
            ctrl.Checked = True
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("Style", "display: none;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnTotTxt() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            hdnTotTxt = ctrl
            ctrl.TemplateControl = Me
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnTotTxt"
            ' Starts empty. It sits in the Total block next to rdbTotal, so its posted value comes
            ' back with that summary's markup.
            ctrl.Value = ""
            Return ctrl
        End Function

        ''' <summary>
        ''' Fills UpdatePanel2's content template in render order: the hidden counter box,
        ''' DivResultEntry, the filter row, the repeater with its no-data panel and message div, the
        ''' save bar, and the three summary blocks. Static markup between controls is either a
        ''' literal here or a resource slice. Everything created here is replaced together when the
        ''' panel updates.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control2(ByVal __ctrl As Control)
            Dim counterChange As HtmlInputText
            Dim employeeHideList As HtmlInputHidden
            Dim docNo As HtmlInputText
            Dim searchButton As Button, clearButton As Button
            Dim itemSelection As Repeater
            Dim infoPanel As HtmlGenericControl, bottomSave As HtmlGenericControl, hrCount As HtmlGenericControl
            Dim hrRadio As RadioButton
            Dim hodCount As HtmlGenericControl, resultEntry As HtmlGenericControl
            Dim hodRadio As RadioButton
            Dim totalCount As HtmlGenericControl
            Dim totalRadio As RadioButton
            Dim totalText As HtmlInputHidden
            Dim hrOption As RadioButton, hodOption As RadioButton
            Dim requestedBy As HtmlInputText
            Dim requestedByActiveList As HtmlInputHidden, requestedByHideList As HtmlInputHidden
            Dim employee As HtmlInputText
            Dim employeeActiveList As HtmlInputHidden
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            counterChange = __BuildControlbtnCounterChange()
            parser.AddParsedSubObject(counterChange)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "          "))
            resultEntry = __BuildControlDivResultEntry()
            parser.AddParsedSubObject(resultEntry)
            ' 586 bytes from 41455, directly after the repeater header slice (39004 + 2451). It
            ' ends at 42041, where the next slice starts.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(41455, 586, True))
            hrOption = __BuildControlRDBHR()
            parser.AddParsedSubObject(hrOption)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            hodOption = __BuildControlRDBHOD()
            parser.AddParsedSubObject(hodOption)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            requestedBy = __BuildControltxtRequestedBy()
            parser.AddParsedSubObject(requestedBy)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            requestedByActiveList = __BuildControltxtRequestedByActiveList()
            parser.AddParsedSubObject(requestedByActiveList)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            requestedByHideList = __BuildControltxtRequestedByHideList()
            parser.AddParsedSubObject(requestedByHideList)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            employee = __BuildControltxtEmployee()
            parser.AddParsedSubObject(employee)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            employeeActiveList = __BuildControltxtEmployeeActiveList()
            parser.AddParsedSubObject(employeeActiveList)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            employeeHideList = __BuildControltxtEmployeeHideList()
            parser.AddParsedSubObject(employeeHideList)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                " & vbCrLf & "                                "))
            docNo = __BuildControltxtDocNo()
            parser.AddParsedSubObject(docNo)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            searchButton = __BuildControlbtnSearch()
            parser.AddParsedSubObject(searchButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            clearButton = __BuildControlbtnClear()
            parser.AddParsedSubObject(clearButton)
            ' Closes the filter table and opens the full-width wrapper that holds the repeater,
            ' the no-data panel and divMessage.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                        </tr>" & vbCrLf & "                    </table>" & vbCrLf & "              " & vbCrLf & "                <div style=""width: 100%;margin-top:2px;box-sizing:border-box;"">" & vbCrLf & "                    "))
            itemSelection = __BuildControlrptItemSelection()
            parser.AddParsedSubObject(itemSelection)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                       "))
            infoPanel = __BuildControlinfodiv()
            parser.AddParsedSubObject(infoPanel)
            ' divMessage is plain markup, not a server control, and starts hidden with a very high
            ' z-index so that it appears above the rest of the panel when script shows it.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <div id=""divMessage"" style=""display: none; z-index: 100000000;"">" & vbCrLf & "                    </div>" & vbCrLf & "                </div>" & vbCrLf & vbCrLf & "                      </div>" & vbCrLf & "                "))
            bottomSave = __BuildControlDivBottomSave()
            parser.AddParsedSubObject(bottomSave)
            ' The last resource slice, 549 bytes from 42041, ending at 42590. It leads into the HR
            ' summary block.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(42041, 549, True))
            hrCount = __BuildControldivHr()
            parser.AddParsedSubObject(hrCount)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <div class='SummaryNote HrSub'>" & vbCrLf & "                        HR</div>" & vbCrLf & "                    "))
            hrRadio = __BuildControlradHr()
            parser.AddParsedSubObject(hrRadio)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </div>" & vbCrLf & "                <div class='SummaryMain HODSUM Type'>" & vbCrLf & "                    "))
            hodCount = __BuildControldivHod()
            parser.AddParsedSubObject(hodCount)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <div class='SummaryNote HodSub Type'>" & vbCrLf & "                        HOD</div>" & vbCrLf & "                    "))
            hodRadio = __BuildControlradHod()
            parser.AddParsedSubObject(hodRadio)
            ' The Total block's wrapper calls tellClickedDivTot() on click. It is plain markup, so
            ' it cannot be reached from server code.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </div>" & vbCrLf & "                <div onclick=""tellClickedDivTot();"" id=""DivTsot"" class='SummaryMain'>" & vbCrLf & "                    "))
            totalCount = __BuildControldivtotReq()
            parser.AddParsedSubObject(totalCount)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <div class='SummaryNote tot'>" & vbCrLf & "                        <b class='DocName'>Total</b></div>" & vbCrLf & "                    "))
            totalRadio = __BuildControlrdbTotal()
            parser.AddParsedSubObject(totalRadio)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            totalText = __BuildControlhdnTotTxt()
            parser.AddParsedSubObject(totalText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </div>" & vbCrLf & "            </div>" & vbCrLf & "        "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdatePanel2() As UpdatePanel
            ' An UpdatePanel needs a ScriptManager on the page at run time. With its default
            ' settings (UpdateMode Always, ChildrenAsTriggers true), postbacks from controls
            ' inside it refresh the whole panel without reloading the page.
            Dim ctrl As New UpdatePanel()
            UpdatePanel2 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control2))
            ctrl.ID = "UpdatePanel2"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlContent2(ByVal __ctrl As Control)
            Dim panel As UpdatePanel
            Dim parser As IParserAccessor = __ctrl
            ' divLoadStatus sits outside the update panel, so partial updates never replace it,
            ' and it can stay in place while the panel's content is refreshed.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <div id=""divLoadStatus"" class=""divLoadStatus"" style=""display: none;"">" & vbCrLf & "        Refreshing....</div>" & vbCrLf & "   "))
            panel = __BuildControlUpdatePanel2()
            parser.AddParsedSubObject(panel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        End Sub

        ''' <summary>
        ''' Sets page-level options and registers the two content templates. MasterPageFile must be
        ''' set this early in the lifecycle. The keys head and ContentPlaceHolder1 must match
        ''' ContentPlaceHolder IDs in the master page, or the page fails when the master is applied.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As laundry_uniformissuelist_aspx)
            __ctrl.Title = ""
            __ctrl.MasterPageFile = "~/Laundry/LaundyHome.master"
            ' Event validation is turned off, so posted values and postback arguments are not
            ' checked against what was rendered. Values that client script writes into these
            ' inputs are accepted as posted.
            __ctrl.EnableEventValidation = False
            ' Culture is set up before the templates are registered. The row binders convert
            ' values with CultureInfo.CurrentCulture, which this setup governs.
            InitializeCulture()
            AddContentTemplate("head", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlContent1)))
            AddContentTemplate("ContentPlaceHolder1", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlContent2)))
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
        End Sub

        ''' <summary>
        ''' The order of steps matters. The resource pointer is set before __BuildControlTree so
        ''' that every later slice read resolves against it, and offset 0 means all the offsets
        ''' above count from the start of the resource. The dependency list is attached to each
        ''' request once the tree is in place.
        ''' </summary>
        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            __BuildControlTree(Me)
            AddWrappedFileDependencies(__fileDependencies)
            ' ValidateInput marks the form, query string and cookie collections for validation, so
            ' reading a value with markup-like content from them later raises
            ' HttpRequestValidationException.
            Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            ' Returns a fixed value for this type, the same for every instance. The page framework
            ' reads it when checking view state.
            Return 709029871
        End Function

        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
            ' Passes straight to the base page pipeline, which runs the lifecycle that calls
            ' FrameworkInitialize and the build methods above.
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
