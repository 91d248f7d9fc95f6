' Builds the page and its server control tree for a department remarks screen: a head with
' stylesheets, then a form with two hidden inputs, a script manager, a progress message, a close
' button and a grid. The grid lists departments by GRC_DESC and is keyed by GR_CODE. Each row has
' a multiline remarks box and a hidden status field in one template column, and a Save button
' inside an update panel in another. FrameworkInitialize drives construction: it points the page
' at the shared string resource, then builds the tree top-down, with each builder returning a
' control that its parent adds. Row binding handlers read status, Remarks and SiNo from each row's
' data item, and the extract methods read those values back for two-way binding.
Imports System.Collections.Specialized
Imports System.Globalization
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
<System.Runtime.CompilerServices.CompilerGlobalScope()>
Public Class pf_departmentremarks_aspx
    Inherits PF_PFeedBackGeneration

    ''' <summary>
    ''' Set by the first constructor call. It guards the shared resource and dependency setup so
    ''' that later instances reuse them.
    ''' </summary>
    Private Shared __initialized As Boolean
    ''' <summary>
    ''' Shared string resource that CreateResourceBasedLiteralControl slices for static markup. It
    ''' must be assigned before FrameworkInitialize sets the resource pointer.
    ''' </summary>
    Private Shared __stringResource As Object
    ''' <summary>
    ''' Wrapped list of the markup and code files this page depends on, registered on every instance
    ''' in FrameworkInitialize.
    ''' </summary>
    Private Shared __fileDependencies As Object

    <DebuggerNonUserCode()>
    Public Sub New()
        Me.AppRelativeVirtualPath = "~/PF/DepartmentRemarks.aspx"
        ' Shared state is filled only on the first construction; later instances skip straight to
        ' the timeout assignment.
        If Not __initialized Then
            __stringResource = Me.ReadStringResource()
            Dim dependencies(1) As String
            dependencies(0) = "~/PF/DepartmentRemarks.aspx"
            dependencies(1) = "~/PF/DepartmentRemarks.aspx.vb"
            __fileDependencies = GetWrappedFileDependencies(dependencies)
            __initialized = True
        End If
        ' Sits outside the first-time guard, so it is applied on every construction, not only the
        ' first.
        Server.ScriptTimeout = 30000000
    End Sub

    ''' <summary>
    ''' Returning False turns off automatic wiring of handlers named like Page_Load, so page event
    ''' handlers must be attached explicitly.
    ''' </summary>
    Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
        Get
            Return False
        End Get
    End Property

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control3() As HtmlTitle
        Dim title As New HtmlTitle()
        Dim parser As IParserAccessor = title
        parser.AddParsedSubObject(New LiteralControl("Patient feed Back Generation"))
        Return title
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control4() As HtmlLink
        Dim link As New HtmlLink()
        link.Href = "../css/EMRStyle.css"
        CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
        Return link
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control5() As HtmlLink
        Dim link As New HtmlLink()
        link.Href = "../css/EMRPatientRecord.css"
        CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
        Return link
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control6() As HtmlLink
        Dim link As New HtmlLink()
        link.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
        CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        Return link
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control2() As HtmlHead
        ' The head gets the id "head" and its children in document order: title, the two
        ' application stylesheets, the jQuery UI theme, then static markup from the string
        ' resource.
        Dim head As New HtmlHead("head")
        Dim title As HtmlTitle = __BuildControl__control3()
        Dim styleLink As HtmlLink
        Dim recordLink As HtmlLink
        Dim jqueryLink As HtmlLink
        Dim parser As IParserAccessor = head
        parser.AddParsedSubObject(title)
        styleLink = __BuildControl__control4()
        parser.AddParsedSubObject(styleLink)
        recordLink = __BuildControl__control5()
        parser.AddParsedSubObject(recordLink)
        jqueryLink = __BuildControl__control6()
        parser.AddParsedSubObject(jqueryLink)
        ' Reads a slice of the shared string resource starting at offset 0. The form's slice later
        ' starts at the offset where this one ends.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 3071, True))
        Return head
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnType() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        ' Assigning to the page field lets the page's other members reach this input by name; each
        ' top-level builder below does the same for its control.
        hdnType = hidden
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdnType"
        Return hidden
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnMode() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hdnMode = hidden
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdnMode"
        Return hidden
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlScriptManager1() As ScriptManager
        Dim manager As New ScriptManager()
        ScriptManager1 = manager
        manager.ID = "ScriptManager1"
        Return manager
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control7(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        ' Template body that the update progress control shows while an asynchronous postback is
        ' running.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div class=""divLoadStatus"">" & vbCrLf & "                    Processing.. Please Wait...</div>" & vbCrLf & "            "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControldivLoadMessage() As UpdateProgress
        Dim progress As New UpdateProgress()
        divLoadMessage = progress
        ' The progress template is produced through __BuildControl__control7 whenever the control
        ' instantiates it.
        progress.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control7))
        progress.ID = "divLoadMessage"
        Return progress
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnClose() As HtmlInputButton
        Dim button As New HtmlInputButton()
        btnClose = button
        button.ID = "btnClose"
        CType(button, IAttributeAccessor).SetAttribute("class", "NewButton")
        button.Value = "Close[Alt+O]"
        CType(button, IAttributeAccessor).SetAttribute("accesskey", "o")
        ' Rendered as a type=button input, so clicking it does not submit the form the way a
        ' submit button would. Alt+O reaches it through the accesskey.
        CType(button, IAttributeAccessor).SetAttribute("type", "button")
        CType(button, IAttributeAccessor).SetAttribute("style", "font-size: small;width: 100px; height:30px; float:right; top: 0px; ")
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control8(ByVal __ctrl As TableItemStyle)
        __ctrl.CssClass = "grdItemStyle"
        __ctrl.Height = New Unit(30.0R, UnitType.Pixel)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control9(ByVal __ctrl As TableItemStyle)
        ' Alternating rows get the same class and 30px height as normal rows, so this code gives
        ' them no different look.
        __ctrl.CssClass = "grdItemStyle"
        __ctrl.Height = New Unit(30.0R, UnitType.Pixel)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control10(ByVal __ctrl As TableItemStyle)
        __ctrl.Height = New Unit(30.0R, UnitType.Pixel)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control11(ByVal __ctrl As PagerSettings)
        __ctrl.FirstPageText = "First"
        __ctrl.LastPageText = "Last"
        ' NumericFirstLast shows page numbers with First and Last links. The Next and Prev labels
        ' are not used in this mode.
        __ctrl.Mode = PagerButtons.NumericFirstLast
        __ctrl.NextPageText = "Next"
        __ctrl.PreviousPageText = "Prev."
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control12(ByVal __ctrl As TableItemStyle)
        __ctrl.CssClass = "pgr"
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control15(ByVal __ctrl As TableItemStyle)
        ' The department column takes 20% of the grid width.
        __ctrl.Width = New Unit(20.0R, UnitType.Percentage)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control14() As BoundField
        Dim field As New BoundField()
        field.DataField = "GRC_DESC"
        field.HeaderText = "Departments"
        __BuildControl__control15(field.ItemStyle)
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control18() As TextBox
        Dim textBox As New TextBox()
        ' TemplateControl = Me makes skins and the Eval calls in the binding handler resolve
        ' against this page.
        textBox.TemplateControl = Me
        textBox.ApplyStyleSheetSkin(Me)
        textBox.ID = "txtRemrks"
        textBox.CssClass = "txtRemrks"
        textBox.Height = New Unit(50.0R, UnitType.Pixel)
        CType(textBox, IAttributeAccessor).SetAttribute("style", "resize:none")
        textBox.TextMode = TextBoxMode.MultiLine
        textBox.Width = New Unit(519.0R, UnitType.Pixel)
        textBox.MaxLength = 4000
        ' DataBinding fires once per row as the grid binds, running __DataBinding__control18
        ' against that row's data item.
        AddHandler textBox.DataBinding, AddressOf __DataBinding__control18
        Return textBox
    End Function

    Public Sub __DataBinding__control18(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As TextBox = CType(sender, TextBox)
        ' Hides the box when the row's status equals False: IIf yields the string "False" and
        ' CBool turns it into False for Visible. When status is unequal to False, "True" is
        ' returned and the box stays visible.
        target.Visible = CBool(IIf(Me.Eval("status") = False, "False", "True"))
        ' Remarks text is copied only when a current data item exists; otherwise the box keeps
        ' whatever Text it already holds.
        If Me.Page.GetDataItem() IsNot Nothing Then
            target.Text = Convert.ToString(Me.Eval("Remarks"), CultureInfo.CurrentCulture)
        End If
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control19() As HiddenField
        Dim hidden As New HiddenField()
        hidden.TemplateControl = Me
        ' Carries the row's status so it posts back with the row and is available to
        ' __ExtractValues__control17.
        hidden.ID = "hidHidenVal"
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control19
        Return hidden
    End Function

    Public Sub __DataBinding__control19(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HiddenField = CType(sender, HiddenField)
        If Me.Page.GetDataItem() IsNot Nothing Then
            ' Status is written as text using the current culture, so a Boolean status becomes
            ' "True" or "False".
            target.Value = Convert.ToString(Me.Eval("status"), CultureInfo.CurrentCulture)
        End If
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control17(ByVal __ctrl As Control)
        ' Builds one row's remarks cell. The fixed IDs txtRemrks and hidHidenVal repeat on every
        ' row, but the row is the naming container, so FindControl resolves them within that row
        ' only.
        Dim remarksBox As TextBox
        Dim statusField As HiddenField
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        remarksBox = __BuildControl__control18()
        parser.AddParsedSubObject(remarksBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        statusField = __BuildControl__control19()
        parser.AddParsedSubObject(statusField)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
    End Sub

    <DebuggerNonUserCode()>
    Public Function __ExtractValues__control17(ByVal __container As Control) As IOrderedDictionary
        Dim values As OrderedDictionary
        Dim statusField As HiddenField
        Dim remarksBox As TextBox = CType(__container.FindControl("txtRemrks"), TextBox)
        statusField = CType(__container.FindControl("hidHidenVal"), HiddenField)
        values = New OrderedDictionary()
        If remarksBox IsNot Nothing Then
            values("Remarks") = remarksBox.Text
        End If
        If statusField IsNot Nothing Then
            values("status") = statusField.Value
        End If
        Return values
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control16() As TemplateField
        Dim field As New TemplateField()
        ' A bindable template pairs the per-row builder with the extractor, so the grid can both
        ' create the cell and read its edited values back.
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control17), New ExtractTemplateValuesMethod(AddressOf __ExtractValues__control17))
        field.HeaderText = "Remarks"
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnSave() As Button
        Dim button As New Button()
        ' This builder runs once per row, so btnSave is overwritten each time and ends up
        ' referring to the button of the last row built.
        btnSave = button
        button.TemplateControl = Me
        button.ApplyStyleSheetSkin(Me)
        button.ID = "btnSave"
        ' CommandName "Save" bubbles up to the grid as a row command. CommandArgument carries the
        ' row's SiNo so the handler knows which record to act on.
        button.CommandName = "Save"
        CType(button, IAttributeAccessor).SetAttribute("style", "width:100px;margin-right:20px")
        button.CssClass = "NewButton"
        button.Text = "Save"
        AddHandler button.DataBinding, AddressOf __DataBindingbtnSave
        Return button
    End Function

    Public Sub __DataBindingbtnSave(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As Button = CType(sender, Button)
        ' Uses the same status rule as the remarks box. A row whose status equals False has
        ' neither a visible remarks box nor a Save button.
        target.Visible = CBool(IIf(Me.Eval("status") = False, "False", "True"))
        If Me.Page.GetDataItem() IsNot Nothing Then
            ' SiNo is set only when a data item is present; on other bindings the button keeps its
            ' existing CommandArgument.
            target.CommandArgument = Convert.ToString(Me.Eval("SiNo"), CultureInfo.CurrentCulture)
        End If
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control23(ByVal __ctrl As Control)
        Dim saveButton As Button
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        saveButton = __BuildControlbtnSave()
        parser.AddParsedSubObject(saveButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                             "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control22() As UpdatePanel
        Dim panel As New UpdatePanel()
        panel.TemplateControl = Me
        ' Placing the Save button in an update panel makes its click a partial postback, which
        ' also shows the update progress message.
        panel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control23))
        ' Every row gets a panel with the ID UpdatePanel1, kept distinct by each row's naming
        ' container.
        panel.ID = "UpdatePanel1"
        Return panel
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control21(ByVal __ctrl As Control)
        Dim panel As UpdatePanel
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                     "))
        panel = __BuildControl__control22()
        parser.AddParsedSubObject(panel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
    End Sub

    <DebuggerNonUserCode()>
    Public Function __ExtractValues__control21(ByVal __container As Control) As IOrderedDictionary
        Dim values As OrderedDictionary
        Dim saveButton As Button = CType(__container.FindControl("btnSave"), Button)
        values = New OrderedDictionary()
        If saveButton IsNot Nothing Then
            values("SiNo") = saveButton.CommandArgument
        End If
        Return values
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control24(ByVal __ctrl As TableItemStyle)
        __ctrl.Width = New Unit(20.0R, UnitType.Pixel)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control20() As TemplateField
        Dim field As New TemplateField()
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control21), New ExtractTemplateValuesMethod(AddressOf __ExtractValues__control21))
        ' Applies the fixed 20px item width to the save column's cells.
        __BuildControl__control24(field.ItemStyle)
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control13(ByVal __ctrl As DataControlFieldCollection)
        Dim departmentField As BoundField = __BuildControl__control14()
        __ctrl.Add(departmentField)
        Dim remarksField As TemplateField = __BuildControl__control16()
        __ctrl.Add(remarksField)
        Dim saveField As TemplateField = __BuildControl__control20()
        __ctrl.Add(saveField)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlgrdOptions() As GridView
        Dim grid As New GridView()
        grdOptions = grid
        grid.ApplyStyleSheetSkin(Me)
        grid.ID = "grdOptions"
        ' With automatic columns off, only the three columns from __BuildControl__control13
        ' appear, whatever other fields the data source holds.
        grid.AutoGenerateColumns = False
        grid.BorderStyle = BorderStyle.None
        grid.CellPadding = 4
        grid.CssClass = "CommonTable dataTable"
        Dim keyNames(0) As String
        keyNames(0) = "GR_CODE"
        ' GR_CODE is kept per row in DataKeys, so handlers can identify a row's department without
        ' showing it. The bound data must include this field or binding fails.
        grid.DataKeyNames = keyNames
        grid.GridLines = GridLines.None
        CType(grid, IAttributeAccessor).SetAttribute("style", "border-collapse: inherit")
        grid.Width = New Unit(100.0R, UnitType.Percentage)
        __BuildControl__control8(grid.RowStyle)
        __BuildControl__control9(grid.AlternatingRowStyle)
        __BuildControl__control10(grid.HeaderStyle)
        __BuildControl__control11(grid.PagerSettings)
        __BuildControl__control12(grid.PagerStyle)
        __BuildControl__control13(grid.Columns)
        Return grid
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlDivNoContent() As HtmlGenericControl
        Dim div As New HtmlGenericControl("div")
        ' Fixed-height block placed after the grid and exposed through the DivNoContent field;
        ' this code gives it only whitespace content.
        DivNoContent = div
        div.ID = "DivNoContent"
        CType(div, IAttributeAccessor).SetAttribute("style", "height:180px; top: 28px; left: 0px;")
        Dim parser As IParserAccessor = div
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                        "))
        Return div
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlform1() As HtmlForm
        Dim form As New HtmlForm()
        form1 = form
        form.ID = "form1"
        Dim typeField As HtmlInputHidden
        Dim modeField As HtmlInputHidden
        Dim manager As ScriptManager
        Dim progress As UpdateProgress
        Dim closeButton As HtmlInputButton
        Dim grid As GridView
        Dim noContent As HtmlGenericControl
        Dim parser As IParserAccessor = form
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        typeField = __BuildControlhdnType()
        parser.AddParsedSubObject(typeField)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        modeField = __BuildControlhdnMode()
        parser.AddParsedSubObject(modeField)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        ' The script manager is added before the update progress and the grid's update panels,
        ' which rely on one being present on the page.
        manager = __BuildControlScriptManager1()
        parser.AddParsedSubObject(manager)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <div id=""SummaryDiv"" style="" width:100%;box-sizing:border-box;padding:3px;"">" & vbCrLf & "        "))
        progress = __BuildControldivLoadMessage()
        parser.AddParsedSubObject(progress)
        ' Continues the string resource at the offset where the head's slice ended. It supplies
        ' the static markup between the progress control and the close button.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3071, 737, True))
        closeButton = __BuildControlbtnClose()
        parser.AddParsedSubObject(closeButton)
        ' The grid sits inside a scrolling block with a fixed 456px height, so long lists scroll
        ' within the page.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </div>" & vbCrLf & "                    " & vbCrLf & "                    <div class=""LGBorder"" style=""height:456px;overflow:auto;float:left;box-sizing:border-box; width:100%"">" & vbCrLf & "                     " & vbCrLf & "                        "))
        grid = __BuildControlgrdOptions()
        parser.AddParsedSubObject(grid)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                        "))
        noContent = __BuildControlDivNoContent()
        parser.AddParsedSubObject(noContent)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                         " & vbCrLf & "                    </div>" & vbCrLf & "                    " & vbCrLf & "                </div>" & vbCrLf & "                " & vbCrLf & "          " & vbCrLf & "    </div>" & vbCrLf & "    "))
        Return form
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As pf_departmentremarks_aspx)
        ' Culture is initialized before any control is built, so culture settings are in place for
        ' the binding handlers' Convert.ToString calls.
        InitializeCulture()
        Dim head As HtmlHead
        Dim form As HtmlForm
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
        head = __BuildControl__control2()
        parser.AddParsedSubObject(head)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
        form = __BuildControlform1()
        parser.AddParsedSubObject(form)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <p>" & vbCrLf & "        &nbsp;</p>" & vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        ' The pointer must be set before __BuildControlTree, because the head and form builders
        ' read their static markup from it.
        Me.SetStringResourcePointer(__stringResource, 0)
        __BuildControlTree(Me)
        ' Registers on this instance the dependency list captured by the first constructor call.
        AddWrappedFileDependencies(__fileDependencies)
        ' Enables request validation: form, query string and cookie values are checked when they
        ' are first read, and flagged input raises an error.
        Request.ValidateInput()
    End Sub

    <DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        ' Returns a constant, so every instance reports the same type hash to the framework.
        Return 1547594440
    End Function

    <DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
        ' Hands the request straight to the base page, which runs the full page lifecycle.
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
