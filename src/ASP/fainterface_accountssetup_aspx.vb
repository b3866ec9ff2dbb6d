Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP

    Partial Public Class fainterface_accountssetup_aspx
        Inherits Global.FA_AccountsSetup

        ''' <summary>
        ''' Shared across every instance in the AppDomain and set to True only after both shared
        ''' fields below hold their values, so each later constructor skips the resource read and
        ''' the dependency wrapping.
        ''' </summary>
        Private Shared __initialized As Boolean

        ''' <summary>
        ''' Holds the page's string resource. FrameworkInitialize hands it to
        ''' SetStringResourcePointer, and every CreateResourceBasedLiteralControl call in this class
        ''' copies a slice of it by offset and length, from offset 0 up to 4212.
        ''' </summary>
        Private Shared __stringResource As Object

        ''' <summary>
        ''' Wrapped form of the two dependency paths. It is built once in the constructor and
        ''' attached to each request by AddWrappedFileDependencies in FrameworkInitialize.
        ''' </summary>
        Private Shared __fileDependencies As Object

        ''' <summary>
        ''' Runs once per request, since the page handler creates a new instance for each one. Only
        ''' the first instance in the AppDomain loads the resource and wraps the dependency paths.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Public Sub New()
            MyBase.New()
            ' Sets the page's app-relative location under ~/FAInterface/. Relative URLs such as
            ' the head links and the grid's image buttons are resolved against that folder when
            ' they render.
            Me.AppRelativeVirtualPath = "~/FAInterface/AccountsSetup.aspx"
            ' The resource and the dependency list are read only by the first instance. Later
            ' instances in the same AppDomain reuse the shared fields.
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                ' Dim dependencies(1) gives an upper bound of 1, so the array has exactly two
                ' slots, indexes 0 and 1, one for each path below.
                Dim dependencies(1) As String
                dependencies(0) = "~/FAInterface/AccountsSetup.aspx"
                dependencies(1) = "~/FAInterface/AccountsSetup.aspx.vb"
                ' Both the markup file and its code file are added as file dependencies of each
                ' response. A cached copy of the response is dropped when either file changes.
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                ' Set only after both calls above finish. If either throws, the flag stays False
                ' and the next instance repeats the whole setup.
                __initialized = True
            End If
        End Sub

        ''' <summary>
        ''' With False here, handlers such as Page_Load are not bound by name and must be wired
        ''' explicitly.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Builds the title element with its text as a literal child. The browser shows "Accounts
        ''' Setup" unless code changes the page title at run time.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control3() As HtmlTitle
            Dim __ctrl As New HtmlTitle()
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl("Accounts Setup"))
            Return __ctrl
        End Function

        ''' <summary>
        ''' HtmlLink exposes only Href as a typed property, so rel and type go in through
        ''' IAttributeAccessor and render verbatim. The link builders that follow use the same
        ''' pattern.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control4() As HtmlLink
            Dim __ctrl As New HtmlLink()
            ' The ../ prefix climbs from the FAInterface folder, so this resolves to the css
            ' folder at the application root, ~/css.
            __ctrl.Href = "../css/EMRStyle.css"
            CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control5() As HtmlLink
            Dim __ctrl As New HtmlLink()
            __ctrl.Href = "../css/EMRPatientRecord.css"
            CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control6() As HtmlLink
            Dim __ctrl As New HtmlLink()
            ' Unlike the other stylesheets, this path resolves inside the FAInterface folder
            ' instead of one level up.
            __ctrl.Href = "css/FAIStyle.css"
            CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control7() As HtmlLink
            Dim __ctrl As New HtmlLink()
            __ctrl.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.min.css"
            CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Unlike the other link builders, this one sets no type attribute, so only href and rel
        ''' appear on the rendered tag.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control8() As HtmlLink
            Dim __ctrl As New HtmlLink()
            __ctrl.Href = "../jqueryui/css/listbox.css"
            CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control9() As HtmlLink
            Dim __ctrl As New HtmlLink()
            __ctrl.Href = "../CSS/jquery-DT-pagination.css"
            CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Assembles the head in rendered order: the title, three page stylesheets, a resource
        ''' slice, two jQuery UI stylesheets, a second slice, the pagination stylesheet and a third
        ''' slice. The slices supply the head markup that sits between these controls.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control2() As HtmlHead
            ' The "head" tag name makes this render as a head element. Once it is in the tree,
            ' Page.Header returns it, so the title and links can be reached from code.
            Dim __ctrl As New HtmlHead("head")
            Dim __title As HtmlTitle = Me.__BuildControl__control3()
            Dim __link1, __link2, __link3, __link4, __link5, __link6 As HtmlLink
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            ' Head children are added in document order. Later stylesheets win over earlier ones
            ' at equal specificity, so keep the link order.
            __parser.AddParsedSubObject(__title)
            __link1 = Me.__BuildControl__control4()
            __parser.AddParsedSubObject(__link1)
            __link2 = Me.__BuildControl__control5()
            __parser.AddParsedSubObject(__link2)
            __link3 = Me.__BuildControl__control6()
            __parser.AddParsedSubObject(__link3)
            ' The offset and length pairs into the string resource run back to back: 0+349=349,
            ' 349+257=606, 606+2329=2935, 2935+280=3215, 3215+278=3493. Changing one length shifts
            ' every later offset.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 349, True))
            __link4 = Me.__BuildControl__control7()
            __parser.AddParsedSubObject(__link4)
            __link5 = Me.__BuildControl__control8()
            __parser.AddParsedSubObject(__link5)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(349, 257, True))
            __link6 = Me.__BuildControl__control9()
            __parser.AddParsedSubObject(__link6)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(606, 2329, True))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Stores the instance in ScriptManager1 so other code can reach it. A page can hold only
        ''' one ScriptManager, so a second one anywhere in the tree makes the page throw.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControlScriptManager1() As ScriptManager
            Dim __ctrl As New ScriptManager()
            Me.ScriptManager1 = __ctrl
            __ctrl.ID = "ScriptManager1"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Fills the progress template's container with a static message div. The method runs each
        ''' time the UpdateProgress instantiates its template, so the message markup lives only
        ''' here.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control10(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <div class=""divNormalMessage"">" & vbCrLf & "                        Processing.. Please Wait..." & vbCrLf & "                    </div>" & vbCrLf & "                "))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControldivLoadMessage() As UpdateProgress
            ' No panel is associated, so the "Please Wait" template shows during any asynchronous
            ' postback on the page.
            Dim __ctrl As New UpdateProgress()
            Me.divLoadMessage = __ctrl
            ' The template is only recorded here and is built when the control instantiates it.
            __ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control10))
            __ctrl.ID = "divLoadMessage"
            Return __ctrl
        End Function

        ''' <summary>
        ''' ApplyStyleSheetSkin(Me) applies any stylesheet-theme skin for Label first, so the ID and
        ''' Text set after it override matching skin values. The other skinnable controls in this
        ''' class follow the same order.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControllblAccount() As Label
            Dim __ctrl As New Label()
            Me.lblAccount = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "lblAccount"
            __ctrl.Text = "Account Name"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Plain HTML text box for the account name. Whatever is typed comes back through the Value
        ''' property on postback, because the input sits inside the form.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControltxtAccountName() As HtmlInputText
            Dim __ctrl As New HtmlInputText()
            Me.txtAccountName = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 35%;")
            __ctrl.ID = "txtAccountName"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Hidden input beside the account name. Any value script or server code writes into it
        ''' round-trips on each postback and is read back through Value on the next request.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControlhdnAccCode() As HtmlInputHidden
            Dim __ctrl As New HtmlInputHidden()
            Me.hdnAccCode = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnAccCode"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlbtSave() As HtmlInputButton
            Dim __ctrl As New HtmlInputButton()
            Me.btSave = __ctrl
            __ctrl.TemplateControl = Me
            ' A button of type "button" never submits the form by itself; a click can post back
            ' only through script.
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "button")
            __ctrl.ID = "btSave"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            ' The access key "s" matches the Alt + S in the caption and title, so keep the three
            ' in step.
            CType(__ctrl, IAttributeAccessor).SetAttribute("accesskey", "s")
            __ctrl.Value = "Save [Alt + S]"
            CType(__ctrl, IAttributeAccessor).SetAttribute("title", "Save [Alt+S]")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "margin-right: 5px; width: 100px;")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Stored in btnClear. It shows the caption Clear Search and takes its look from the
        ''' buttonClear class, not the NewButton class that Save and Close use.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControlbtnClear() As HtmlInputButton
            Dim __ctrl As New HtmlInputButton()
            Me.btnClear = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "button")
            __ctrl.ID = "btnClear"
            CType(__ctrl, IAttributeAccessor).SetAttribute("title", "Clear search[Esc]")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "buttonClear")
            __ctrl.Value = "Clear Search"
            Return __ctrl
        End Function

        ''' <summary>
        ''' The placeholder text shows only while the box is empty and is never posted as the box's
        ''' value, so an untouched box posts an empty string.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControltxtSearch() As HtmlInputText
            Dim __ctrl As New HtmlInputText()
            Me.txtSearch = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "txtSearch"
            CType(__ctrl, IAttributeAccessor).SetAttribute("title", "Search")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "searchBox")
            CType(__ctrl, IAttributeAccessor).SetAttribute("placeholder", "Search")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlbtnView() As HtmlInputButton
            Dim __ctrl As New HtmlInputButton()
            Me.btnView = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "button")
            ' Because it is hidden by visibility, it is still rendered and reachable from script
            ' and still takes up layout space. Setting Visible to False would leave it out of the
            ' output.
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "visibility: hidden")
            __ctrl.ID = "btnView"
            __ctrl.Value = "View"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Fills the grid's own PagerSettings object. The pager row appears only when there is more
        ''' than one page: with PageSize 15, 15 rows give one page and no pager, while 16 rows give
        ''' two pages and a pager.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control12(ByVal __ctrl As PagerSettings)
            __ctrl.Mode = PagerButtons.NumericFirstLast
            __ctrl.FirstPageText = "First"
            __ctrl.NextPageText = "Next"
            __ctrl.PreviousPageText = "Prev."
            __ctrl.LastPageText = "Last"
        End Sub

        ''' <summary>
        ''' Gives the pager row the pgr class, so the page-number links are styled through that
        ''' class in the linked stylesheets.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control13(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "pgr"
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control17() As DataBoundLiteralControl
            ' This holds two static strings around one bound slot, rendered as static 0, the
            ' serial number, then static 1.
            Dim __ctrl As New DataBoundLiteralControl(2, 1)
            __ctrl.TemplateControl = Me
            __ctrl.SetStaticString(0, vbCrLf & "                                            ")
            __ctrl.SetStaticString(1, vbCrLf & "                                        ")
            ' The handler runs when the row is data bound, after the row's data item and index are
            ' set. That is why it reads them from the binding container rather than from the grid.
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control17
            Return __ctrl
        End Function

        ''' <summary>
        ''' Fills bound slot 0 with the row's serial number counted from 1. It is the only bound
        ''' slot, as declared by the constructor's second argument.
        ''' </summary>
        Public Sub __DataBind__control17(ByVal sender As Object, ByVal e As EventArgs)
            Dim Container As IDataItemContainer
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            ' The binding container is the grid row, which supplies DataItem and DataItemIndex.
            Container = CType(target.BindingContainer, IDataItemContainer)
            ' DataItemIndex counts across the whole bound data, not just the current page. With
            ' PageSize 15, the first row of page 2 shows 16.
            target.SetDataBoundString(0, Convert.ToString(Container.DataItemIndex + 1, CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Item template builder for the Sl# column. It is called once per data row, so each row
        ''' gets its own literal and its own DataBinding handler.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control16(ByVal __ctrl As Control)
            Dim __literal As DataBoundLiteralControl = Me.__BuildControl__control17()
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(__literal)
        End Sub

        ''' <summary>
        ''' Passing Nothing as the extract method makes this column bind one way only. Values flow
        ''' into the row, and nothing is read back out of it on update.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control15() As TemplateField
            Dim __ctrl As New TemplateField()
            __ctrl.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control16), Nothing)
            ' The header text is written into the header cell as markup, so the b tags render the
            ' heading in bold. The other column headers follow the same form.
            __ctrl.HeaderText = "<b>Sl#</b>"
            __ctrl.HeaderStyle.CssClass = "grdHeader"
            ' HeaderStyle and ItemStyle both carry the width, so header and data cells share it.
            ' This serial column takes 10 percent.
            __ctrl.HeaderStyle.Width = New Unit(10.0R, UnitType.Percentage)
            __ctrl.ItemStyle.Width = New Unit(10.0R, UnitType.Percentage)
            Return __ctrl
        End Function

        ''' <summary>
        ''' One Label per row. The ID lblAccountName repeats in every row, but each GridViewRow is a
        ''' naming container, so the rendered ids stay distinct and FindControl on a row finds that
        ''' row's own label.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control20() As Label
            Dim __ctrl As New Label()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "lblAccountName"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control20
            Return __ctrl
        End Function

        Public Sub __DataBinding__control20(ByVal sender As Object, ByVal e As EventArgs)
            Dim Container As IDataItemContainer
            Dim target As Label = CType(sender, Label)
            Container = CType(target.BindingContainer, IDataItemContainer)
            ' Convert.ToString turns a DBNull column into an empty string, so a missing
            ' description shows as a blank label and tooltip.
            target.ToolTip = Convert.ToString(Container.DataItem("CACC_DESC"), CultureInfo.CurrentCulture)
            target.Text = Convert.ToString(Container.DataItem("CACC_DESC"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Per-row hidden input with the ID hdnNaccCode. Like the label above, it gets a unique
        ''' rendered id through the row's naming container.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control21() As HtmlInputHidden
            Dim __ctrl As New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnNaccCode"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control21
            Return __ctrl
        End Function

        Public Sub __DataBinding__control21(ByVal sender As Object, ByVal e As EventArgs)
            Dim Container As IDataItemContainer
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Container = CType(target.BindingContainer, IDataItemContainer)
            ' Each row keeps its own NACC_CODE in this hidden field, the same value the row's
            ' buttons carry.
            target.Value = Convert.ToString(Container.DataItem("NACC_CODE"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Fills the Account Name cell with the label, then the hidden code field. The whitespace
        ''' literals between them only shape the rendered source text.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control19(ByVal __ctrl As Control)
            Dim __label As Label
            Dim __hidden As HtmlInputHidden
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            __label = Me.__BuildControl__control20()
            __parser.AddParsedSubObject(__label)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            __hidden = Me.__BuildControl__control21()
            __parser.AddParsedSubObject(__hidden)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        End Sub

        ''' <summary>
        ''' Account Name column, taking 70 percent of the grid's width in header and item cells
        ''' alike.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control18() As TemplateField
            Dim __ctrl As New TemplateField()
            __ctrl.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control19), Nothing)
            __ctrl.HeaderText = "<b>Account Name</b>"
            __ctrl.HeaderStyle.CssClass = "grdHeader"
            __ctrl.HeaderStyle.Width = New Unit(70.0R, UnitType.Percentage)
            __ctrl.ItemStyle.Width = New Unit(70.0R, UnitType.Percentage)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Status label for each row. The same status column also decides the icon and tooltip of
        ''' the activate/deactivate button in the action column.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control24() As Label
            Dim __ctrl As New Label()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "lblStatus"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control24
            Return __ctrl
        End Function

        Public Sub __DataBinding__control24(ByVal sender As Object, ByVal e As EventArgs)
            Dim Container As IDataItemContainer
            Dim target As Label = CType(sender, Label)
            Container = CType(target.BindingContainer, IDataItemContainer)
            ' The status text is shown exactly as stored, so its case on screen is the same case
            ' the button's check compares against.
            target.ToolTip = Convert.ToString(Container.DataItem("status"), CultureInfo.CurrentCulture)
            target.Text = Convert.ToString(Container.DataItem("status"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control23(ByVal __ctrl As Control)
            Dim __label As Label
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            __label = Me.__BuildControl__control24()
            __parser.AddParsedSubObject(__label)
            __parser.AddParsedSubObject(New LiteralControl("                                            " & vbCrLf & "                                        "))
        End Sub

        ''' <summary>
        ''' Status column, taking 15 percent of the width in header and item cells.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control22() As TemplateField
            Dim __ctrl As New TemplateField()
            __ctrl.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control23), Nothing)
            __ctrl.HeaderText = "<b>Status</b>"
            __ctrl.HeaderStyle.CssClass = "grdHeader"
            __ctrl.HeaderStyle.Width = New Unit(15.0R, UnitType.Percentage)
            __ctrl.ItemStyle.Width = New Unit(15.0R, UnitType.Percentage)
            Return __ctrl
        End Function

        ''' <summary>
        ''' An ImageButton posts back on click. Inside a grid row, its CommandName EditRow makes the
        ''' grid raise RowCommand with that name and the row's NACC_CODE as argument. EditRow is not
        ''' one of the grid's built-in names such as Edit, so the grid does not switch the row into
        ''' edit mode by itself. Because the grid sits in UpdatePanel1, the click is a partial
        ''' postback.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control27() As ImageButton
            Dim __ctrl As New ImageButton()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "imgAdd"
            __ctrl.CommandName = "EditRow"
            __ctrl.CssClass = "NewButton nd usreditbtnright"
            __ctrl.ImageUrl = "../Img/Edit.png"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 1px")
            __ctrl.ToolTip = "Edit Account"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control27
            Return __ctrl
        End Function

        Public Sub __DataBinding__control27(ByVal sender As Object, ByVal e As EventArgs)
            Dim Container As IDataItemContainer
            Dim target As ImageButton = CType(sender, ImageButton)
            Container = CType(target.BindingContainer, IDataItemContainer)
            ' The edit and status buttons carry NACC_CODE as their CommandArgument, so a row
            ' command receives the account code rather than a row index.
            target.CommandArgument = Convert.ToString(Container.DataItem("NACC_CODE"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control28() As ImageButton
            Dim __ctrl As New ImageButton()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "imgDelete"
            ' The "DeleteRow" command is shown to the user as activate or deactivate. Its image
            ' and tooltip are chosen per row at binding time from the status column.
            __ctrl.CommandName = "DeleteRow"
            __ctrl.CssClass = "NewButton nd"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 1px; cursor: pointer;")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control28
            Return __ctrl
        End Function

        ''' <summary>
        ''' CommandArgument is set just as on the edit button, so both buttons in a row carry the
        ''' same account code. The image and tooltip use the same comparison on the same column, so
        ''' a row's icon and tooltip always agree.
        ''' </summary>
        Public Sub __DataBinding__control28(ByVal sender As Object, ByVal e As EventArgs)
            Dim Container As IDataItemContainer
            Dim target As ImageButton = CType(sender, ImageButton)
            Container = CType(target.BindingContainer, IDataItemContainer)
            target.CommandArgument = Convert.ToString(Container.DataItem("NACC_CODE"), CultureInfo.CurrentCulture)
            ' Only the exact, case-sensitive status "ACTIVE" gets the close icon and the
            ' Deactivate tooltip. "Active" or any other value gets the green icon and the Activate
            ' tooltip.
            target.ImageUrl = Convert.ToString(If(Container.DataItem("status") = "ACTIVE", "../Img/cross_close.png", "../Img/ConfirmGreen.png"), CultureInfo.CurrentCulture)
            target.ToolTip = Convert.ToString(If(Container.DataItem("status") = "ACTIVE", "Deactivate Account", "Activate Account"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Puts the edit button and then the activate/deactivate button in one action cell. Each
        ''' row gets its own pair.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control26(ByVal __ctrl As Control)
            Dim __editButton, __deleteButton As ImageButton
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            __editButton = Me.__BuildControl__control27()
            __parser.AddParsedSubObject(__editButton)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            __deleteButton = Me.__BuildControl__control28()
            __parser.AddParsedSubObject(__deleteButton)
            __parser.AddParsedSubObject(New LiteralControl("                                            " & vbCrLf & "                                        "))
        End Sub

        ''' <summary>
        ''' Action column with an empty bold header, taking the remaining 5 percent of the width.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control25() As TemplateField
            Dim __ctrl As New TemplateField()
            __ctrl.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control26), Nothing)
            __ctrl.HeaderText = "<b></b>"
            __ctrl.HeaderStyle.CssClass = "grdHeader"
            __ctrl.HeaderStyle.Width = New Unit(5.0R, UnitType.Percentage)
            __ctrl.ItemStyle.Width = New Unit(5.0R, UnitType.Percentage)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control14(ByVal __ctrl As DataControlFieldCollection)
            ' The column widths add up to 100 percent: 10 + 70 + 15 + 5. Change them together.
            Dim __field1 As TemplateField = Me.__BuildControl__control15()
            __ctrl.Add(__field1)
            Dim __field2 As TemplateField = Me.__BuildControl__control18()
            __ctrl.Add(__field2)
            Dim __field3 As TemplateField = Me.__BuildControl__control22()
            __ctrl.Add(__field3)
            Dim __field4 As TemplateField = Me.__BuildControl__control25()
            __ctrl.Add(__field4)
        End Sub

        ''' <summary>
        ''' Paging example: with PageSize 15, 40 bound rows give three pages of 15, 15 and 10 rows.
        ''' Page 3 holds DataItemIndex 30 to 39, so its Sl# column shows 31 to 40.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControlgrdMarking() As GridView
            Dim __ctrl As New GridView()
            Me.grdMarking = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "grdMarking"
            ' CellSpacing 0 and CellPadding 4 render as table attributes. With GridLines None the
            ' grid draws no cell borders itself, which leaves borders to the CSS classes set
            ' below.
            __ctrl.BorderStyle = BorderStyle.None
            __ctrl.CellSpacing = 0
            __ctrl.CellPadding = 4
            __ctrl.AllowPaging = True
            ' Only the four template fields added below are shown; columns in the data source are
            ' never added automatically.
            __ctrl.AutoGenerateColumns = False
            __ctrl.CssClass = "CommonTable gridMarking RulledTable"
            ' Fifteen rows per page. The pager shows numbered pages plus First and Last links.
            __ctrl.PageSize = 15
            __ctrl.GridLines = GridLines.None
            __ctrl.Width = New Unit(100.0R, UnitType.Percentage)
            CType(__ctrl, IAttributeAccessor).SetAttribute("header-style", "gridHeader")
            ' These helpers are Subs that fill the grid's own PagerSettings, PagerStyle and
            ' Columns objects in place, rather than building new objects to assign.
            Me.__BuildControl__control12(__ctrl.PagerSettings)
            Me.__BuildControl__control13(__ctrl.PagerStyle)
            Me.__BuildControl__control14(__ctrl.Columns)
            Return __ctrl
        End Function

        ''' <summary>
        ''' The access key l pairs with the Alt + L in the caption. The title shows only Close.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControlbtnClose() As HtmlInputButton
            Dim __ctrl As New HtmlInputButton()
            Me.btnClose = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "button")
            __ctrl.ID = "btnClose"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            CType(__ctrl, IAttributeAccessor).SetAttribute("accesskey", "l")
            __ctrl.Value = "Close[Alt + L]"
            CType(__ctrl, IAttributeAccessor).SetAttribute("title", "Close")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "margin-right: 5px; width: 100px;")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Hidden input placed at the end of the panel content, after the footer. Because it is
        ''' inside the update panel, its value round-trips on both full and partial postbacks.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControlhdnAttrId() As HtmlInputHidden
            Dim __ctrl As New HtmlInputHidden()
            Me.hdnAttrId = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnAttrId"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the update panel's content in rendered order. First comes the account entry box
        ''' (label, name field, hidden code, Save), then the search bar (Clear, search box, hidden
        ''' View button). After that come a resource slice, the grid, the footer with Close, a
        ''' second slice and hdnAttrId. Literal strings carry the div and span markup between the
        ''' controls, so moving a control means moving the literals around it too.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control11(ByVal __ctrl As Control)
            Dim __lblAccount As Label
            Dim __hdnAttrId As HtmlInputHidden
            Dim __txtAccountName As HtmlInputText
            Dim __hdnAccCode As HtmlInputHidden
            Dim __btSave, __btnClear As HtmlInputButton
            Dim __txtSearch As HtmlInputText
            Dim __btnView As HtmlInputButton
            Dim __grdMarking As GridView
            Dim __btnClose As HtmlInputButton
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <div id=""divAccountDetail"" class=""AccDetail LGBorder LGShadow"">" & vbCrLf & "                        "))
            __lblAccount = Me.__BuildControllblAccount()
            __parser.AddParsedSubObject(__lblAccount)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            __txtAccountName = Me.__BuildControltxtAccountName()
            __parser.AddParsedSubObject(__txtAccountName)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            __hdnAccCode = Me.__BuildControlhdnAccCode()
            __parser.AddParsedSubObject(__hdnAccCode)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                        "))
            __btSave = Me.__BuildControlbtSave()
            __parser.AddParsedSubObject(__btSave)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </div>" & vbCrLf & vbCrLf & "                    <div class=""FASearchDiv"" style=""width: 97%; margin-top: -5px"">" & vbCrLf & "                        <span style=""float: right; padding-left: 1em;"">" & vbCrLf & "                            "))
            __btnClear = Me.__BuildControlbtnClear()
            __parser.AddParsedSubObject(__btnClear)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </span>" & vbCrLf & vbCrLf & "                        <span class=""spnSearch"">" & vbCrLf & "                            <span>" & vbCrLf & "                                "))
            __txtSearch = Me.__BuildControltxtSearch()
            __parser.AddParsedSubObject(__txtSearch)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </span>" & vbCrLf & "                        </span>" & vbCrLf & vbCrLf & "                        <span>" & vbCrLf & "                            "))
            __btnView = Me.__BuildControlbtnView()
            __parser.AddParsedSubObject(__btnView)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2935, 280, True))
            __grdMarking = Me.__BuildControlgrdMarking()
            __parser.AddParsedSubObject(__grdMarking)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <div id=""divFooterTools"" class=""LGBorder LGShadow"">" & vbCrLf & "                                "))
            __btnClose = Me.__BuildControlbtnClose()
            __parser.AddParsedSubObject(__btnClose)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3215, 278, True))
            __hdnAttrId = Me.__BuildControlhdnAttrId()
            __parser.AddParsedSubObject(__hdnAttrId)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        End Sub

        ''' <summary>
        ''' Neither UpdateMode nor ChildrenAsTriggers is set, so the defaults apply. Any postback
        ''' from a control inside, including the grid's image buttons, refreshes the whole panel.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControlUpdatePanel1() As UpdatePanel
            Dim __ctrl As New UpdatePanel()
            Me.UpdatePanel1 = __ctrl
            ' The entry fields, buttons, grid and hidden fields all sit in this template, so a
            ' partial postback from the panel re-renders them together.
            __ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control11))
            __ctrl.ID = "UpdatePanel1"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "margin-left: 3px")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the form. It holds the ScriptManager, the progress message, a resource slice
        ''' starting at 3493 and running 719 characters to offset 4212, and the update panel, with
        ''' whitespace and div literals between them.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControlform1() As HtmlForm
            Dim __ctrl As New HtmlForm()
            Me.form1 = __ctrl
            __ctrl.ID = "form1"
            Dim __scriptManager As ScriptManager
            Dim __progress As UpdateProgress
            Dim __panel As UpdatePanel
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            ' The ScriptManager must come before the UpdateProgress and UpdatePanel in the tree.
            ' Those controls look it up during their own Init, which runs in tree order.
            __scriptManager = Me.__BuildControlScriptManager1()
            __parser.AddParsedSubObject(__scriptManager)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div>" & vbCrLf & "            "))
            __progress = Me.__BuildControldivLoadMessage()
            __parser.AddParsedSubObject(__progress)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3493, 719, True))
            __panel = Me.__BuildControlUpdatePanel1()
            __parser.AddParsedSubObject(__panel)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "        </div>" & vbCrLf & "    "))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the whole page in rendered order: the doctype and html opening, the head, the
        ''' body opening with an empty divErrorMessage, the form, and the closing tags. Only the
        ''' head and the form are server controls at this level; the rest is literal text.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Sub __BuildControlTree(ByVal __ctrl As fainterface_accountssetup_aspx)
            ' This runs before any control is created, so a culture chosen by the page applies to
            ' everything built and bound below.
            Me.InitializeCulture()
            Dim __head As HtmlHead
            Dim __form As HtmlForm
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            __head = Me.__BuildControl__control2()
            __parser.AddParsedSubObject(__head)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    <div id=""divErrorMessage"" style="""">" & vbCrLf & "    </div>" & vbCrLf & "    "))
            __form = Me.__BuildControlform1()
            __parser.AddParsedSubObject(__form)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        ''' <summary>
        ''' The steps run in a fixed order: base setup, then the resource pointer, the control tree,
        ''' file dependencies, and finally input validation.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            ' The string resource has to be attached before the control tree is built. Every
            ' CreateResourceBasedLiteralControl call below copies its markup out of that resource
            ' by offset and length.
            Me.SetStringResourcePointer(__stringResource, 0)
            Me.__BuildControlTree(Me)
            ' Attaches the wrapped paths built once in the constructor to this request. Every
            ' instance passes the same shared object.
            Me.AddWrappedFileDependencies(__fileDependencies)
            ' After this call, reading Form, QueryString or Cookies values that look like markup
            ' throws HttpRequestValidationException. An account name or search text containing
            ' something like "<b" therefore fails on postback.
            Me.Request.ValidateInput()
        End Sub

        ''' <summary>
        ''' Returns a fixed number for this page type. It does not depend on any instance state, so
        ''' every instance reports the same value.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Public Overrides Function GetTypeHashCode() As Integer
            Return -897217265
        End Function

        ''' <summary>
        ''' Hands the request to the base page, which runs the page lifecycle. That includes
        ''' FrameworkInitialize above, followed by the load, event and render stages.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub

    End Class

End Namespace
