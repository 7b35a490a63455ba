Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP

    ''' <summary>
    ''' Page class for LCBankMessage.aspx, derived from the LCBankMessage code-behind. It builds the
    ''' whole control tree: three radio buttons for the product, a validation summary, and a
    ''' MultiView with one view per product. Each view holds a grid, read-only details, an
    ''' acceptance check box, remarks, and Save and Cancel buttons.
    ''' </summary>
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class lcbankmessage_aspx
        Inherits Global.LCBankMessage

        ''' <summary>
        ''' Shared across every request for this page in the application domain, not held per
        ''' instance.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' Holds the page's string resource once it has been read. The constructor fills it on the
        ''' first instance, and FrameworkInitialize hands it to each instance before the tree is
        ''' built, so the resource-based literals in all three views read from this one object.
        ''' </summary>
        Private Shared __stringResource As Object
        ''' <summary>
        ''' Wrapped form of the fourteen paths listed in the constructor. It stays Nothing until the
        ''' first instance finishes that block, and FrameworkInitialize registers it with each
        ''' instance afterwards.
        ''' </summary>
        Private Shared __fileDependencies As Object

        ''' <summary>
        ''' Runs once per request, because each request gets a new page instance; only the shared
        ''' block is limited to the first instance. The attribute makes the debugger step over this
        ''' member when only user code is being debugged.
        ''' </summary>
        <DebuggerNonUserCode()>
        Public Sub New()
            ' Relative URLs used by this page are resolved against this path.
            Me.AppRelativeVirtualPath = "~/LCBankMessage.aspx"
            ' The resource and the dependency list live in shared fields. This block therefore
            ' runs only for the first instance in the application domain, and later requests reuse
            ' the same objects.
            If Not __initialized Then
                ' ReadStringResource returns the object that SetStringResourcePointer later
                ' registers on each instance. The offsets passed to
                ' CreateResourceBasedLiteralControl in the three view builders index into it.
                __stringResource = Me.ReadStringResource()
                ' A VB array bound of 13 gives 14 slots, indices 0 through 13. Adding a dependency
                ' means raising the bound as well as adding the entry.
                Dim dependencies(13) As String
                ' The list pairs each markup file with its code file. The page, the master and the
                ' five user controls each appear twice, once as markup and once with .vb added, so
                ' an edit to either half counts as a change.
                dependencies(0) = "~/UserControls/TradeFinanceBGGrid.ascx"
                dependencies(1) = "~/LCBankMessage.aspx.vb"
                dependencies(2) = "~/UserControls/TradeFinanceGrid.ascx.vb"
                dependencies(3) = "~/UserControls/VerticalMenu.ascx"
                dependencies(4) = "~/HelpDesk.master"
                dependencies(5) = "~/UserControls/TradeFinanceSGGrid.ascx.vb"
                dependencies(6) = "~/UserControls/HorizontalMenu.ascx"
                dependencies(7) = "~/UserControls/TradeFinanceGrid.ascx"
                dependencies(8) = "~/UserControls/HorizontalMenu.ascx.vb"
                dependencies(9) = "~/UserControls/VerticalMenu.ascx.vb"
                dependencies(10) = "~/UserControls/TradeFinanceSGGrid.ascx"
                dependencies(11) = "~/UserControls/TradeFinanceBGGrid.ascx.vb"
                dependencies(12) = "~/LCBankMessage.aspx"
                dependencies(13) = "~/HelpDesk.master.vb"
                ' When any of these files changes, the built page is invalidated, so the next
                ' request picks up the change.
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                ' Set last, after both shared fields have been assigned. Later instances skip the
                ' block, so they rely on the values this first pass stored.
                __initialized = True
            End If
            ' ScriptTimeout is in seconds, so 30000000 allows about 347 days (30000000 / 86400).
            ' ASP.NET only enforces this when the application runs with debug set to false; in
            ' debug mode no timeout applies.
            Me.Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' Returning False means methods named Page_Load, Page_Init and so on are not wired up by
        ''' name. The inheriting class has to attach its handlers explicitly, for example with
        ''' Handles.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Builds the title label for the content template. It is stored in uxTitle before it is
        ''' returned, so the code-behind reaches the same instance that __BuildControlContent1
        ''' places in the tree, and changing its Text from the code-behind changes what renders.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControluxTitle() As Label
            Dim ctrl As Label = New Label()
            Me.uxTitle = ctrl
            ctrl.TemplateControl = Me
            ' Applies the matching skin from the page's style sheet theme, if one is set.
            ' Properties assigned after this call in the same method override the skin's values.
            ctrl.ApplyStyleSheetSkin(Me)
            ' The rendered client id is built from this ID, prefixed by the naming containers of
            ' the master page it is rendered inside.
            ctrl.ID = "uxTitle"
            ' The text is fixed at build time. Anything the code-behind assigns later in the life
            ' cycle replaces it before rendering.
            ctrl.Text = "Message From Bank"
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the letter-of-credit choice. The next two methods build uxSG and uxBG with the
        ''' same settings, differing only in ID and Text, so all three radios share one group and
        ''' one postback behaviour.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControluxLC() As RadioButton
            Dim ctrl As RadioButton = New RadioButton()
            Me.uxLC = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ' The shared GroupName "Product" lets the browser keep only one product selected.
            ' AutoPostBack sends every change to the server at once, so the server sees the new
            ' product without a separate submit.
            ctrl.AutoPostBack = True
            ' The browser group name is derived from this GroupName and the control's naming
            ' container. All three radios sit in the same container, so their rendered names match
            ' and the browser keeps them exclusive; moving one into a different naming container
            ' would split the group.
            ctrl.GroupName = "Product"
            ctrl.ID = "uxLC"
            ctrl.Text = "Letter Of Credit"
            Return ctrl
        End Function

        ''' <summary>
        ''' Second member of the group. Its position between uxLC and uxBG on screen comes from the
        ''' literal markup in __BuildControlContent1, not from the order in which these methods are
        ''' declared.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControluxSG() As RadioButton
            Dim ctrl As RadioButton = New RadioButton()
            Me.uxSG = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.AutoPostBack = True
            ctrl.GroupName = "Product"
            ctrl.ID = "uxSG"
            ctrl.Text = "Shipping Guarantee"
            Return ctrl
        End Function

        ''' <summary>
        ''' Third member of the group. None of the three radios is marked as checked here, so on a
        ''' first request no product is selected unless the code-behind sets one.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControluxBG() As RadioButton
            Dim ctrl As RadioButton = New RadioButton()
            Me.uxBG = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.AutoPostBack = True
            ctrl.GroupName = "Product"
            ctrl.ID = "uxBG"
            ctrl.Text = "Bank Guarantee"
            Return ctrl
        End Function

        ''' <summary>
        ''' __BuildControlContent1 places the summary between the radio row and the MultiView, so
        ''' its messages appear above whichever product view is active.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControluxValidationSummary() As ValidationSummary
            Dim ctrl As ValidationSummary = New ValidationSummary()
            Me.uxValidationSummary = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxValidationSummary"
            ' Lists, one per line, the error message of every failed validator in the default
            ' validation group. When nothing fails it renders nothing.
            ctrl.DisplayMode = ValidationSummaryDisplayMode.List
            ctrl.Font.Bold = True
            ctrl.Font.Size = FontUnit.Medium
            ctrl.ForeColor = System.Drawing.Color.Red
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the grid shown at the top of the letter-of-credit view. Unlike the labels and
        ''' buttons, it gets no ApplyStyleSheetSkin call here.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControluxTDVBankMessage() As usercontrols_tradefinancegrid_ascx
            Dim ctrl As usercontrols_tradefinancegrid_ascx = New usercontrols_tradefinancegrid_ascx()
            Me.uxTDVBankMessage = ctrl
            ' Builds the grid's own control tree against this page. After that, the view adds it
            ' as an ordinary child. uxTradeFinanceSGGrid and uxTradeFinanceBGGrid follow the same
            ' pattern.
            ctrl.InitializeAsUserControl(Me.Page)
            ' The ID is assigned after InitializeAsUserControl, and the view builder then adds the
            ' control right after the opening resource slice.
            ctrl.ID = "uxTDVBankMessage"
            Return ctrl
        End Function

        ''' <summary>
        ''' First of the read-only detail labels in the letter-of-credit view. No Text is set, so it
        ''' renders as an empty span until the code-behind fills it. The labels that follow, up to
        ''' uxRefNumber, are built the same way with no width.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControluxSystemId() As Label
            Dim ctrl As Label = New Label()
            Me.uxSystemId = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxSystemId"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxApplicantName() As Label
            Dim ctrl As Label = New Label()
            Me.uxApplicantName = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxApplicantName"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxLCType() As Label
            Dim ctrl As Label = New Label()
            Me.uxLCType = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxLCType"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxApplicantAddress() As Label
            Dim ctrl As Label = New Label()
            Me.uxApplicantAddress = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxApplicantAddress"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxNameOfBeneficiary() As Label
            Dim ctrl As Label = New Label()
            Me.uxNameOfBeneficiary = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxNameOfBeneficiary"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxBeneficiaryAddress() As Label
            Dim ctrl As Label = New Label()
            Me.uxBeneficiaryAddress = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxBeneficiaryAddress"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxLCExpiryDate() As Label
            Dim ctrl As Label = New Label()
            Me.uxLCExpiryDate = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxLCExpiryDate"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxAmount() As Label
            Dim ctrl As Label = New Label()
            Me.uxAmount = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxAmount"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxCurrencyCode() As Label
            Dim ctrl As Label = New Label()
            Me.uxCurrencyCode = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxCurrencyCode"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxRefNumber() As Label
            Dim ctrl As Label = New Label()
            Me.uxRefNumber = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxRefNumber"
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the display-only description area. Because the box is disabled, ASP.NET keeps its
        ''' Text in view state instead of reading it from the form, so a value set once by the
        ''' code-behind survives postbacks as long as view state is on.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControluxDescription() As TextBox
            Dim ctrl As TextBox = New TextBox()
            Me.uxDescription = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.CssClass = "input"
            ctrl.ID = "uxDescription"
            ctrl.TextMode = TextBoxMode.MultiLine
            ' The percentage width is relative to the element that contains the text area, which
            ' comes from the surrounding resource markup.
            ctrl.Width = New Unit(99, UnitType.Percentage)
            ' Browsers do not submit disabled inputs, so this box is display-only and its text is
            ' never taken from the posted form. The same holds for the other disabled multi-line
            ' boxes on the shipping and guarantee views.
            ctrl.Enabled = False
            ctrl.MaxLength = 250
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the acceptance check box for the letter-of-credit view. Browsers leave an
        ''' unchecked box out of the posted form, and ASP.NET reads that absence on postback as
        ''' unchecked, so Checked reflects the user's last choice.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControluxIsAccepted() As CheckBox
            Dim ctrl As CheckBox = New CheckBox()
            Me.uxIsAccepted = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxIsAccepted"
            ctrl.Text = "Is Accepted"
            Return ctrl
        End Function

        ''' <summary>
        ''' Together with uxIsAccepted, this is the only input built for this view that the user can
        ''' change, since uxDescription is disabled. These two carry the user's answer back when
        ''' Save posts.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControluxRemarks() As TextBox
            Dim ctrl As TextBox = New TextBox()
            Me.uxRemarks = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.CssClass = "input"
            ctrl.ID = "uxRemarks"
            ctrl.TextMode = TextBoxMode.MultiLine
            ctrl.Width = New Unit(99, UnitType.Percentage)
            ' In MultiLine mode the box renders as a textarea, and MaxLength is not written out
            ' for a textarea. The browser therefore does not stop input at 250 characters, and the
            ' same applies to uxSGRemarks and uxBGRemarks.
            ctrl.MaxLength = 250
            Return ctrl
        End Function

        ''' <summary>
        ''' CausesValidation is left at its default of True. A click therefore runs page validation
        ''' for the default group before the click handler, and uxValidationSummary lists any
        ''' failures.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControluxSave() As Button
            Dim ctrl As Button = New Button()
            Me.uxSave = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxSave"
            ctrl.CssClass = "submit"
            ctrl.Text = "Save"
            ctrl.Width = New Unit(75, UnitType.Pixel)
            ' Save starts disabled, as do uxSGSave and uxBgSave. A disabled button renders with
            ' the disabled attribute and cannot submit the form, so the server has to enable it
            ' before the user can save.
            ctrl.Enabled = False
            Return ctrl
        End Function

        ''' <summary>
        ''' Cancel is built enabled, so unlike Save it can post back from the first render.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControluxCancel() As Button
            Dim ctrl As Button = New Button()
            Me.uxCancel = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxCancel"
            ctrl.CssClass = "submit"
            ' Cancel skips page validation, so it posts back even when the page's validators would
            ' fail. uxSGCancel and uxBgCancel behave the same way.
            ctrl.CausesValidation = False
            ctrl.Text = "Cancel"
            ctrl.Width = New Unit(75, UnitType.Pixel)
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the letter-of-credit view by alternating static markup with controls in render
        ''' order: a resource slice, then a control, then the next slice. Each control's builder
        ''' also stores the instance in the page's field before it is added here.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControluxLCBankMessageView() As View
            Dim ctrl As View = New View()
            Me.uxLCBankMessageView = ctrl
            ctrl.ID = "uxLCBankMessageView"
            ' A single variable is reused for each control. It only carries the freshly built
            ' control into AddParsedSubObject.
            Dim child As Control
            ' Adding through IParserAccessor appends each object to the view's Controls in call
            ' order, which is also the order in which the HTML is written.
            Dim parser As IParserAccessor = ctrl
            ' Each resource literal is an offset-and-length slice of the page's string resource.
            ' The slices run back to back across all three views: 0+368=368, 368+752=1120,
            ' 1120+423=1543, and so on up to 28563+300=28863 at the end of the guarantee view.
            ' Changing the markup between any two controls shifts every later offset with it.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 368, True))
            ' The grid is the first control in the view, right after the opening slice.
            child = Me.__BuildControluxTDVBankMessage()
            parser.AddParsedSubObject(child)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(368, 752, True))
            child = Me.__BuildControluxSystemId()
            parser.AddParsedSubObject(child)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1120, 423, True))
            child = Me.__BuildControluxApplicantName()
            parser.AddParsedSubObject(child)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1543, 410, True))
            child = Me.__BuildControluxLCType()
            parser.AddParsedSubObject(child)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1953, 400, True))
            child = Me.__BuildControluxApplicantAddress()
            parser.AddParsedSubObject(child)
            ' The slice before the beneficiary name is 902 characters long, so the next offset is
            ' 2353+902=3255.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2353, 902, True))
            child = Me.__BuildControluxNameOfBeneficiary()
            parser.AddParsedSubObject(child)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3255, 415, True))
            child = Me.__BuildControluxBeneficiaryAddress()
            parser.AddParsedSubObject(child)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3670, 403, True))
            child = Me.__BuildControluxLCExpiryDate()
            parser.AddParsedSubObject(child)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4073, 399, True))
            child = Me.__BuildControluxAmount()
            parser.AddParsedSubObject(child)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4472, 405, True))
            child = Me.__BuildControluxCurrencyCode()
            parser.AddParsedSubObject(child)
            ' 4472+405=4877 starts this slice, and 4877+896=5773 is where the slice after
            ' uxRefNumber begins.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4877, 896, True))
            child = Me.__BuildControluxRefNumber()
            parser.AddParsedSubObject(child)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(5773, 404, True))
            child = Me.__BuildControluxDescription()
            parser.AddParsedSubObject(child)
            ' 5773+404=6177 starts this slice, and 6177+738=6915 starts the slice after the check
            ' box.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(6177, 738, True))
            child = Me.__BuildControluxIsAccepted()
            parser.AddParsedSubObject(child)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(6915, 504, True))
            child = Me.__BuildControluxRemarks()
            parser.AddParsedSubObject(child)
            ' This is the last resource slice of the view. After it, only the buttons and plain
            ' literals are added.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7419, 647, True))
            ' Save follows the last resource slice and precedes a whitespace-only literal, and the
            ' closing literal begins with the cell's end tag, so Save and Cancel render side by
            ' side in the same cell.
            child = Me.__BuildControluxSave()
            parser.AddParsedSubObject(child)
            ' A plain literal rather than a resource slice, so it takes no place in the offset
            ' sequence. The next slice picks up where the previous resource slice stopped.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            child = Me.__BuildControluxCancel()
            parser.AddParsedSubObject(child)
            ' Closes the table cells and tables opened in the resource slices of this view. Markup
            ' edits on either side have to stay paired.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                            </tr>" & vbCrLf & "                        </table>" & vbCrLf & "                    </td>" & vbCrLf & "                </tr>" & vbCrLf & "            </table>" & vbCrLf & "        "))
            ' Returned to __BuildControluxBankMessageMultiview, which adds it as the first view.
            Return ctrl
        End Function

        ''' <summary>
        ''' Built like uxTDVBankMessage: created, stored in its field, initialised against this
        ''' page, then given its ID.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControluxTradeFinanceSGGrid() As usercontrols_tradefinancesggrid_ascx
            Dim ctrl As usercontrols_tradefinancesggrid_ascx = New usercontrols_tradefinancesggrid_ascx()
            Me.uxTradeFinanceSGGrid = ctrl
            ctrl.InitializeAsUserControl(Me.Page)
            ctrl.ID = "uxTradeFinanceSGGrid"
            Return ctrl
        End Function

        ''' <summary>
        ''' First of the shipping-view labels. Like the letter-of-credit labels they start empty.
        ''' Most carry a fixed pixel width: 500 for the applicant name and 170 for the others, while
        ''' uxSGSystemId, uxSGStatus and uxSGShippingDocumentNo have no width.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControluxSGSystemId() As Label
            Dim ctrl As Label = New Label()
            Me.uxSGSystemId = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxSGSystemId"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxSGApplicantName() As Label
            Dim ctrl As Label = New Label()
            Me.uxSGApplicantName = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxSGApplicantName"
            ' The width is written as an inline style on the rendered element.
            ctrl.Width = New Unit(500, UnitType.Pixel)
            Return ctrl
        End Function

        ''' <summary>
        ''' Display-only address area, 800 pixels wide. Like uxDescription it is disabled, so its
        ''' Text is kept in view state rather than read from posted data.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControluxSGApplicantAddress() As TextBox
            Dim ctrl As TextBox = New TextBox()
            Me.uxSGApplicantAddress = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.CssClass = "input"
            ctrl.ID = "uxSGApplicantAddress"
            ctrl.TextMode = TextBoxMode.MultiLine
            ctrl.Enabled = False
            ctrl.Width = New Unit(800, UnitType.Pixel)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxSGStatus() As Label
            Dim ctrl As Label = New Label()
            Me.uxSGStatus = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxSGStatus"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxSGApplicantAccNo() As Label
            Dim ctrl As Label = New Label()
            Me.uxSGApplicantAccNo = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxSGApplicantAccNo"
            ctrl.Width = New Unit(170, UnitType.Pixel)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxSGCustomerRefNo() As Label
            Dim ctrl As Label = New Label()
            Me.uxSGCustomerRefNo = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxSGCustomerRefNo"
            ctrl.Width = New Unit(170, UnitType.Pixel)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxSGShipperName() As Label
            Dim ctrl As Label = New Label()
            Me.uxSGShipperName = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxSGShipperName"
            ctrl.Width = New Unit(170, UnitType.Pixel)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxSGShippingCompanyName() As Label
            Dim ctrl As Label = New Label()
            Me.uxSGShippingCompanyName = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxSGShippingCompanyName"
            ctrl.Width = New Unit(170, UnitType.Pixel)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxSGConsigneeName() As Label
            Dim ctrl As Label = New Label()
            Me.uxSGConsigneeName = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxSGConsigneeName"
            ctrl.Width = New Unit(170, UnitType.Pixel)
            Return ctrl
        End Function

        ''' <summary>
        ''' At 150 pixels, the consignee address is narrower than the other disabled areas on this
        ''' view, which are 800 pixels wide.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControluxSGConsigneeAddress() As TextBox
            Dim ctrl As TextBox = New TextBox()
            Me.uxSGConsigneeAddress = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.CssClass = "input"
            ctrl.ID = "uxSGConsigneeAddress"
            ctrl.TextMode = TextBoxMode.MultiLine
            ctrl.Enabled = False
            ctrl.Width = New Unit(150, UnitType.Pixel)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxSGBillOfLadingNo() As Label
            Dim ctrl As Label = New Label()
            Me.uxSGBillOfLadingNo = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxSGBillOfLadingNo"
            ctrl.Width = New Unit(170, UnitType.Pixel)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxSGVesselName() As Label
            Dim ctrl As Label = New Label()
            Me.uxSGVesselName = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxSGVesselName"
            ctrl.Width = New Unit(170, UnitType.Pixel)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxSGVoyageFlightNo() As Label
            Dim ctrl As Label = New Label()
            Me.uxSGVoyageFlightNo = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxSGVoyageFlightNo"
            ctrl.Width = New Unit(170, UnitType.Pixel)
            Return ctrl
        End Function

        ''' <summary>
        ''' Display-only goods description, 800 pixels wide like the applicant address.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControluxSGGoodsDescription() As TextBox
            Dim ctrl As TextBox = New TextBox()
            Me.uxSGGoodsDescription = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.CssClass = "input"
            ctrl.ID = "uxSGGoodsDescription"
            ctrl.TextMode = TextBoxMode.MultiLine
            ctrl.Enabled = False
            ctrl.Width = New Unit(800, UnitType.Pixel)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxSGGoodsQty() As Label
            Dim ctrl As Label = New Label()
            Me.uxSGGoodsQty = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxSGGoodsQty"
            ctrl.Width = New Unit(170, UnitType.Pixel)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxSGGoodsAmount() As Label
            Dim ctrl As Label = New Label()
            Me.uxSGGoodsAmount = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxSGGoodsAmount"
            ctrl.Width = New Unit(170, UnitType.Pixel)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxSGGoodsCurrency() As Label
            Dim ctrl As Label = New Label()
            Me.uxSGGoodsCurrency = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxSGGoodsCurrency"
            ctrl.Width = New Unit(170, UnitType.Pixel)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxSGShippingDocumentNo() As Label
            Dim ctrl As Label = New Label()
            Me.uxSGShippingDocumentNo = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxSGShippingDocumentNo"
            Return ctrl
        End Function

        ''' <summary>
        ''' The shipping view has its own acceptance box. Its ID differs from uxIsAccepted, so the
        ''' two views post their choices under different keys and do not overwrite each other.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControluxSGIsAccepted() As CheckBox
            Dim ctrl As CheckBox = New CheckBox()
            Me.uxSGIsAccepted = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxSGIsAccepted"
            ctrl.Text = "Is Accepted"
            Return ctrl
        End Function

        ''' <summary>
        ''' Sized at 87 percent of its container, against 99 percent for uxRemarks and 86 percent
        ''' for uxBGRemarks.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControluxSGRemarks() As TextBox
            Dim ctrl As TextBox = New TextBox()
            Me.uxSGRemarks = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.CssClass = "input"
            ctrl.ID = "uxSGRemarks"
            ctrl.TextMode = TextBoxMode.MultiLine
            ctrl.Width = New Unit(87, UnitType.Percentage)
            ctrl.MaxLength = 250
            Return ctrl
        End Function

        ''' <summary>
        ''' Starts disabled like uxSave and leaves CausesValidation on, so once enabled it validates
        ''' before posting.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControluxSGSave() As Button
            Dim ctrl As Button = New Button()
            Me.uxSGSave = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxSGSave"
            ctrl.CssClass = "submit"
            ctrl.Text = "Save"
            ctrl.Width = New Unit(75, UnitType.Pixel)
            ctrl.Enabled = False
            Return ctrl
        End Function

        ''' <summary>
        ''' Cancel for the shipping view. It is enabled from the start and skips validation.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControluxSGCancel() As Button
            Dim ctrl As Button = New Button()
            Me.uxSGCancel = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxSGCancel"
            ctrl.CausesValidation = False
            ctrl.CssClass = "submit"
            ctrl.Text = "Cancel"
            ctrl.Width = New Unit(75, UnitType.Pixel)
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the shipping-guarantee view with the same alternation of resource slices and
        ''' controls as the letter-of-credit view. It ends with the two buttons and a plain closing
        ''' literal.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControluxSGBankMessageView() As View
            Dim ctrl As View = New View()
            Me.uxSGBankMessageView = ctrl
            ctrl.ID = "uxSGBankMessageView"
            Dim child As Control
            Dim parser As IParserAccessor = ctrl
            ' This view's first slice starts at 8066. That is exactly where the letter-of-credit
            ' view's last slice ends (7419+647), so the two views read one continuous resource and
            ' cannot be reordered independently.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8066, 409, True))
            child = Me.__BuildControluxTradeFinanceSGGrid()
            parser.AddParsedSubObject(child)
            ' 8066+409=8475 is the offset of the slice after the grid.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8475, 777, True))
            child = Me.__BuildControluxSGSystemId()
            parser.AddParsedSubObject(child)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(9252, 408, True))
            child = Me.__BuildControluxSGApplicantName()
            parser.AddParsedSubObject(child)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(9660, 422, True))
            child = Me.__BuildControluxSGApplicantAddress()
            parser.AddParsedSubObject(child)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(10082, 400, True))
            child = Me.__BuildControluxSGStatus()
            parser.AddParsedSubObject(child)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(10482, 413, True))
            child = Me.__BuildControluxSGApplicantAccNo()
            parser.AddParsedSubObject(child)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(10895, 414, True))
            child = Me.__BuildControluxSGCustomerRefNo()
            parser.AddParsedSubObject(child)
            ' 10895+414=11309 starts this slice, and 11309+904=12213 starts the slice after the
            ' shipper name.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(11309, 904, True))
            child = Me.__BuildControluxSGShipperName()
            parser.AddParsedSubObject(child)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(12213, 351, True))
            child = Me.__BuildControluxSGShippingCompanyName()
            parser.AddParsedSubObject(child)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(12564, 407, True))
            child = Me.__BuildControluxSGConsigneeName()
            parser.AddParsedSubObject(child)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(12971, 321, True))
            child = Me.__BuildControluxSGConsigneeAddress()
            parser.AddParsedSubObject(child)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(13292, 410, True))
            child = Me.__BuildControluxSGBillOfLadingNo()
            parser.AddParsedSubObject(child)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(13702, 315, True))
            child = Me.__BuildControluxSGVesselName()
            parser.AddParsedSubObject(child)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(14017, 409, True))
            child = Me.__BuildControluxSGVoyageFlightNo()
            parser.AddParsedSubObject(child)
            ' 14017+409=14426 starts this 907-character slice, which ends at 15333, where the
            ' slice after the goods description begins.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(14426, 907, True))
            child = Me.__BuildControluxSGGoodsDescription()
            parser.AddParsedSubObject(child)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(15333, 435, True))
            child = Me.__BuildControluxSGGoodsQty()
            parser.AddParsedSubObject(child)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(15768, 344, True))
            child = Me.__BuildControluxSGGoodsAmount()
            parser.AddParsedSubObject(child)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(16112, 407, True))
            child = Me.__BuildControluxSGGoodsCurrency()
            parser.AddParsedSubObject(child)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(16519, 325, True))
            child = Me.__BuildControluxSGShippingDocumentNo()
            parser.AddParsedSubObject(child)
            ' 16519+325=16844 starts the slice before the acceptance box.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(16844, 739, True))
            child = Me.__BuildControluxSGIsAccepted()
            parser.AddParsedSubObject(child)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(17583, 505, True))
            child = Me.__BuildControluxSGRemarks()
            parser.AddParsedSubObject(child)
            ' 17583+505=18088 starts this last slice, and the bank-guarantee view resumes where it
            ' ends.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(18088, 629, True))
            child = Me.__BuildControluxSGSave()
            parser.AddParsedSubObject(child)
            ' A whitespace literal between Save and Cancel. As in the first view, it lies outside
            ' the offset sequence.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            child = Me.__BuildControluxSGCancel()
            parser.AddParsedSubObject(child)
            ' The same closing markup as in the letter-of-credit view, closing what this view's
            ' slices opened.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                            </tr>" & vbCrLf & "                        </table>" & vbCrLf & "                    </td>" & vbCrLf & "                </tr>" & vbCrLf & "            </table>" & vbCrLf & "        "))
            Return ctrl
        End Function

        ''' <summary>
        ''' Built like the other two grids: stored in its field, initialised against this page, then
        ''' given its ID.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControluxTradeFinanceBGGrid() As usercontrols_tradefinancebggrid_ascx
            Dim ctrl As usercontrols_tradefinancebggrid_ascx = New usercontrols_tradefinancebggrid_ascx()
            Me.uxTradeFinanceBGGrid = ctrl
            ctrl.InitializeAsUserControl(Me.Page)
            ctrl.ID = "uxTradeFinanceBGGrid"
            Return ctrl
        End Function

        ''' <summary>
        ''' The bank-guarantee labels follow the shipping pattern. uxBgSystemId and uxBgBeneficiary
        ''' have no width, uxBgApplicantName is 500 pixels, and the remaining labels are 170 pixels.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControluxBgSystemId() As Label
            Dim ctrl As Label = New Label()
            Me.uxBgSystemId = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxBgSystemId"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxBgApplicantName() As Label
            Dim ctrl As Label = New Label()
            Me.uxBgApplicantName = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxBgApplicantName"
            ctrl.Width = New Unit(500, UnitType.Pixel)
            Return ctrl
        End Function

        ''' <summary>
        ''' The applicant address here is 500 pixels wide, against 800 on the shipping view. It is
        ''' disabled, so it is display-only and its Text persists through view state.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControluxBgApplicantAddress() As TextBox
            Dim ctrl As TextBox = New TextBox()
            Me.uxBgApplicantAddress = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.CssClass = "input"
            ctrl.ID = "uxBgApplicantAddress"
            ctrl.TextMode = TextBoxMode.MultiLine
            ctrl.Enabled = False
            ctrl.Width = New Unit(500, UnitType.Pixel)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxBgBeneficiary() As Label
            Dim ctrl As Label = New Label()
            Me.uxBgBeneficiary = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxBgBeneficiary"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxBgLimitSanctioned() As Label
            Dim ctrl As Label = New Label()
            Me.uxBgLimitSanctioned = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxBgLimitSanctioned"
            ctrl.Width = New Unit(170, UnitType.Pixel)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxBgSanctionDate() As Label
            Dim ctrl As Label = New Label()
            Me.uxBgSanctionDate = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxBgSanctionDate"
            ctrl.Width = New Unit(170, UnitType.Pixel)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxBgExpiryDate() As Label
            Dim ctrl As Label = New Label()
            Me.uxBgExpiryDate = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxBgExpiryDate"
            ctrl.Width = New Unit(170, UnitType.Pixel)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxBgStatus() As Label
            Dim ctrl As Label = New Label()
            Me.uxBgStatus = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxBgStatus"
            ctrl.Width = New Unit(170, UnitType.Pixel)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxBgNo() As Label
            Dim ctrl As Label = New Label()
            Me.uxBgNo = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxBgNo"
            ctrl.Width = New Unit(170, UnitType.Pixel)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxBgType() As Label
            Dim ctrl As Label = New Label()
            Me.uxBgType = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxBgType"
            ctrl.Width = New Unit(170, UnitType.Pixel)
            Return ctrl
        End Function

        ''' <summary>
        ''' The ID is used as written. The field uxBgGuranteeAmount receives the same instance, so
        ''' code-behind references go through that name.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControluxBgGuranteeAmount() As Label
            Dim ctrl As Label = New Label()
            Me.uxBgGuranteeAmount = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxBgGuranteeAmount"
            ctrl.Width = New Unit(170, UnitType.Pixel)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxBgPurpose() As Label
            Dim ctrl As Label = New Label()
            Me.uxBgPurpose = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxBgPurpose"
            ctrl.Width = New Unit(170, UnitType.Pixel)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxBgMargin() As Label
            Dim ctrl As Label = New Label()
            Me.uxBgMargin = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxBgMargin"
            ctrl.Width = New Unit(170, UnitType.Pixel)
            Return ctrl
        End Function

        ''' <summary>
        ''' Margin details: a disabled multi-line box, 170 pixels wide like the labels around it.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControluxBgMarginDetails() As TextBox
            Dim ctrl As TextBox = New TextBox()
            Me.uxBgMarginDetails = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.CssClass = "input"
            ctrl.ID = "uxBgMarginDetails"
            ctrl.TextMode = TextBoxMode.MultiLine
            ctrl.Enabled = False
            ctrl.Width = New Unit(170, UnitType.Pixel)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxBgCommission() As Label
            Dim ctrl As Label = New Label()
            Me.uxBgCommission = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxBgCommission"
            ctrl.Width = New Unit(170, UnitType.Pixel)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxBgCurrencyCode() As Label
            Dim ctrl As Label = New Label()
            Me.uxBgCurrencyCode = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxBgCurrencyCode"
            ctrl.Width = New Unit(170, UnitType.Pixel)
            Return ctrl
        End Function

        ''' <summary>
        ''' Acceptance box for the bank-guarantee view. It is separate from the other two, so each
        ''' view keeps its own checked state.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControluxBGIsAccepted() As CheckBox
            Dim ctrl As CheckBox = New CheckBox()
            Me.uxBGIsAccepted = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxBGIsAccepted"
            ctrl.Text = "Is Accepted"
            Return ctrl
        End Function

        ''' <summary>
        ''' Sized at 86 percent of its container, the narrowest of the three remarks boxes.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControluxBGRemarks() As TextBox
            Dim ctrl As TextBox = New TextBox()
            Me.uxBGRemarks = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.CssClass = "input"
            ctrl.ID = "uxBGRemarks"
            ctrl.TextMode = TextBoxMode.MultiLine
            ctrl.Width = New Unit(86, UnitType.Percentage)
            ctrl.MaxLength = 250
            Return ctrl
        End Function

        ''' <summary>
        ''' Starts disabled like the other two Save buttons. The code-behind has to enable it before
        ''' a bank-guarantee answer can be posted.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControluxBgSave() As Button
            Dim ctrl As Button = New Button()
            Me.uxBgSave = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxBgSave"
            ctrl.CssClass = "submit"
            ctrl.Text = "Save"
            ctrl.Width = New Unit(75, UnitType.Pixel)
            ctrl.Enabled = False
            Return ctrl
        End Function

        ''' <summary>
        ''' Cancel for the bank-guarantee view. It is enabled from the start and skips validation.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControluxBgCancel() As Button
            Dim ctrl As Button = New Button()
            Me.uxBgCancel = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxBgCancel"
            ctrl.CausesValidation = False
            ctrl.CssClass = "submit"
            ctrl.Text = "Cancel"
            ctrl.Width = New Unit(75, UnitType.Pixel)
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the bank-guarantee view. Unlike the other two views, it ends with a resource
        ''' slice instead of a plain closing literal, so its closing markup lives in the string
        ''' resource.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControluxBgBankMessageView() As View
            Dim ctrl As View = New View()
            Me.uxBgBankMessageView = ctrl
            ctrl.ID = "uxBgBankMessageView"
            Dim child As Control
            Dim parser As IParserAccessor = ctrl
            ' Starts at 18717, the end of the shipping-guarantee view's last slice (18088+629).
            ' The three views must keep this order relative to the resource.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(18717, 369, True))
            child = Me.__BuildControluxTradeFinanceBGGrid()
            parser.AddParsedSubObject(child)
            ' 18717+369=19086 is the offset of the slice after the grid.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(19086, 779, True))
            child = Me.__BuildControluxBgSystemId()
            parser.AddParsedSubObject(child)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(19865, 406, True))
            child = Me.__BuildControluxBgApplicantName()
            parser.AddParsedSubObject(child)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(20271, 410, True))
            child = Me.__BuildControluxBgApplicantAddress()
            parser.AddParsedSubObject(child)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(20681, 404, True))
            child = Me.__BuildControluxBgBeneficiary()
            parser.AddParsedSubObject(child)
            ' 20681+404=21085 starts this slice, and its 907 characters bring the next offset to
            ' 21992.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(21085, 907, True))
            child = Me.__BuildControluxBgLimitSanctioned()
            parser.AddParsedSubObject(child)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(21992, 343, True))
            child = Me.__BuildControluxBgSanctionDate()
            parser.AddParsedSubObject(child)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(22335, 402, True))
            child = Me.__BuildControluxBgExpiryDate()
            parser.AddParsedSubObject(child)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(22737, 323, True))
            child = Me.__BuildControluxBgStatus()
            parser.AddParsedSubObject(child)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(23060, 408, True))
            child = Me.__BuildControluxBgNo()
            parser.AddParsedSubObject(child)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(23468, 321, True))
            child = Me.__BuildControluxBgType()
            parser.AddParsedSubObject(child)
            ' 23468+321=23789 starts this slice, and 23789+908=24697 starts the slice after the
            ' guarantee amount.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(23789, 908, True))
            child = Me.__BuildControluxBgGuranteeAmount()
            parser.AddParsedSubObject(child)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(24697, 339, True))
            child = Me.__BuildControluxBgPurpose()
            parser.AddParsedSubObject(child)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(25036, 399, True))
            child = Me.__BuildControluxBgMargin()
            parser.AddParsedSubObject(child)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(25435, 318, True))
            child = Me.__BuildControluxBgMarginDetails()
            parser.AddParsedSubObject(child)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(25753, 403, True))
            child = Me.__BuildControluxBgCommission()
            parser.AddParsedSubObject(child)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(26156, 317, True))
            child = Me.__BuildControluxBgCurrencyCode()
            parser.AddParsedSubObject(child)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(26473, 761, True))
            child = Me.__BuildControluxBGIsAccepted()
            parser.AddParsedSubObject(child)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(27234, 584, True))
            child = Me.__BuildControluxBGRemarks()
            parser.AddParsedSubObject(child)
            ' 27234+584=27818 starts this 745-character slice, which runs to 28563, where the
            ' final slice begins.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(27818, 745, True))
            child = Me.__BuildControluxBgSave()
            parser.AddParsedSubObject(child)
            ' Whitespace between Save and Cancel. Its run of spaces is longer than in the other
            ' two views and is not part of the resource.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            child = Me.__BuildControluxBgCancel()
            parser.AddParsedSubObject(child)
            ' Because this view's closing markup comes from the resource, editing it means
            ' changing the resource rather than a literal in this method.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(28563, 300, True))
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the container that shows one product view at a time. As with the title and radio
        ''' buttons, TemplateControl is set to this page.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControluxBankMessageMultiview() As MultiView
            ' The views are added in the order letter of credit, shipping guarantee, bank
            ' guarantee, so ActiveViewIndex 0, 1 and 2 select them in that order. A MultiView
            ' starts with ActiveViewIndex -1, so no view renders until one is chosen.
            Dim ctrl As MultiView = New MultiView()
            Me.uxBankMessageMultiview = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "uxBankMessageMultiview"
            Dim child As Control
            Dim parser As IParserAccessor = ctrl
            ' A MultiView keeps only View children from the parser. Literal children such as this
            ' whitespace are accepted but not added, and any other control type raises an error.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            ' The view order here is what ActiveViewIndex counts against. It also matches the
            ' order in which the resource slices were laid out.
            child = Me.__BuildControluxLCBankMessageView()
            parser.AddParsedSubObject(child)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            child = Me.__BuildControluxSGBankMessageView()
            parser.AddParsedSubObject(child)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            child = Me.__BuildControluxBgBankMessageView()
            parser.AddParsedSubObject(child)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            Return ctrl
        End Function

        ''' <summary>
        ''' Called through the CompiledTemplateBuilder registered in __BuildControlTree, with __ctrl
        ''' as the container supplied for CPH_HelpDesk. It lays out, in order, the title, the radio
        ''' row, the summary, the MultiView and a short script block.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControlContent1(ByVal __ctrl As Control)
            Dim child As Control
            Dim parser As IParserAccessor = __ctrl
            ' Opens the title block, a div holding a one-cell table, into which the title label is
            ' placed.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <div class=""page_title"">" & vbCrLf & "    <table width=""100%"">" & vbCrLf & "            <tr>" & vbCrLf & "                <td class=""bold"">" & vbCrLf & "      "))
            child = Me.__BuildControluxTitle()
            parser.AddParsedSubObject(child)
            ' Closes the title table and opens the bold product row. The three radio buttons then
            ' fill three cells of that row.
            parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "      </td>" & vbCrLf & "      </tr>" & vbCrLf & "      </table>  " & vbCrLf & "      </div>" & vbCrLf & "        " & vbCrLf & "    <div style=""font-weight: bold; font-size: 15px;"">" & vbCrLf & "        <table  width=""100%;"">" & vbCrLf & "       " & vbCrLf & "            <tr class=""bg1"";>" & vbCrLf & "                <td>" & vbCrLf & "                    "))
            child = Me.__BuildControluxLC()
            parser.AddParsedSubObject(child)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </td>" & vbCrLf & "                <td>" & vbCrLf & "                    "))
            child = Me.__BuildControluxSG()
            parser.AddParsedSubObject(child)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </td>" & vbCrLf & "                <td>" & vbCrLf & "                    "))
            child = Me.__BuildControluxBG()
            parser.AddParsedSubObject(child)
            ' Closes the product row's table and div before the validation summary is added.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </td>" & vbCrLf & "            </tr>" & vbCrLf & "        </table>" & vbCrLf & "    </div>" & vbCrLf & "     "))
            child = Me.__BuildControluxValidationSummary()
            parser.AddParsedSubObject(child)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            ' The MultiView comes after the summary, so validation messages render above the
            ' active view.
            child = Me.__BuildControluxBankMessageMultiview()
            parser.AddParsedSubObject(child)
            ' All three script variables hold the same page name. Renaming this page means
            ' updating them along with the path set in the constructor.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</div>" & vbCrLf & "    <script>" & vbCrLf & "        var _page = ""LCBankMessage.aspx?"";" & vbCrLf & "        var _sgpage = ""LCBankMessage.aspx?"";" & vbCrLf & "        var _bgpage = ""LCBankMessage.aspx?"";" & vbCrLf & "    </script>" & vbCrLf & vbCrLf))
        End Sub

        ''' <summary>
        ''' Receives this same instance as __ctrl and applies page-level settings before any content
        ''' is registered. FrameworkInitialize calls it once per instance.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As lcbankmessage_aspx)
            ' Master page and theme are assigned here because both may only be set up to PreInit.
            ' Setting either later in the page life cycle throws.
            __ctrl.MasterPageFile = "~/HelpDesk.master"
            ' A fixed title. The code-behind can assign Title later in the life cycle to replace
            ' it.
            __ctrl.Title = "Untitled Page"
            ' Skins from a Theme are applied when the controls initialise, after these build
            ' methods have set their properties, so such a skin can override widths and fonts set
            ' here. The ApplyStyleSheetSkin calls apply only the style sheet theme, and that comes
            ' first.
            __ctrl.Theme = "bank_theme1"
            ' Runs before the content template is registered, so the request culture is set before
            ' any control in this page is created.
            Me.InitializeCulture()
            ' "CPH_HelpDesk" must match a ContentPlaceHolder ID in HelpDesk.master. If the master
            ' has no such placeholder, the request fails when the master is applied.
            Me.AddContentTemplate("CPH_HelpDesk", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlContent1)))
            ' Typed as IParserAccessor so that the page's own child is added the same way the
            ' builders add theirs.
            Dim parser As IParserAccessor = __ctrl
            ' This line break is the page's only top-level child. Everything visible reaches the
            ' browser through the master page via the content template.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        End Sub

        ''' <summary>
        ''' The framework calls this before any page event, and it builds the entire control tree
        ''' for this instance. Until it has run, every control field assigned by the builders is
        ''' still Nothing, including in the code-behind's constructor.
        ''' </summary>
        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            ' The string-resource pointer has to be in place before the tree is built. Every
            ' resource-based literal below is cut out of it by offset and length, so building
            ' first would leave those literals with nothing to read.
            Me.SetStringResourcePointer(__stringResource, 0)
            ' Builds the tree with this instance serving as both builder and target.
            Me.__BuildControlTree(Me)
            ' Registers the dependency list gathered in the constructor with this instance, so a
            ' change to any listed file is noticed on the next request.
            Me.AddWrappedFileDependencies(__fileDependencies)
            ' Turns on request validation for this page. The check runs lazily, when Form,
            ' QueryString or Cookies are first read. Input that looks like markup, such as a
            ' remark containing "<b>", raises HttpRequestValidationException instead of reaching
            ' the handlers.
            Me.Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            ' This value enters the view state hashing for this page type. View state rendered
            ' under a different value is rejected on postback, so forms already open in browsers
            ' fail to post if it changes.
            Return -1526809129
        End Function

        ''' <summary>
        ''' Forwards to Page.ProcessRequest, which runs the page life cycle for this request,
        ''' including FrameworkInitialize and therefore the tree build above.
        ''' </summary>
        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub

    End Class
End Namespace
