Imports System.Globalization
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP

    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Partial Public Class frontdesk_employeesearch_aspx
        Inherits Global.FrontDesk_EmployeeSearch

        ''' <summary>
        ''' Shared by every instance in the app domain. The constructor's first-time block sets it,
        ''' and each later constructor checks it to decide whether the two fields below need to be
        ''' filled. FrameworkInitialize depends on that shared state.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' Holds the page's markup string resource. The constructor reads it, and
        ''' FrameworkInitialize hands it to SetStringResourcePointer. Each
        ''' CreateResourceBasedLiteralControl call then takes its text out of this resource by
        ''' offset and length.
        ''' </summary>
        Private Shared __stringResource As Object
        ''' <summary>
        ''' Holds the wrapped form of the two app-relative paths listed in the constructor. It is
        ''' built in the first-time block and attached to each page instance in FrameworkInitialize
        ''' through AddWrappedFileDependencies.
        ''' </summary>
        Private Shared __fileDependencies As Object

        ''' <summary>
        ''' The constructor runs before ProcessRequest reaches FrameworkInitialize. That puts the
        ''' shared resource and dependency list in place before the control tree is built from them.
        ''' </summary>
        <DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            ' The app-relative path gives the page its folder. Relative URLs used later, such as
            ' the ../Img/Edit.png image button, resolve against the FrontDesk directory.
            Me.AppRelativeVirtualPath = "~/FrontDesk/EmployeeSearch.aspx"
            ' The flag is shared and not synchronized. The block runs at least once per app
            ' domain, and it can run more than once when first requests arrive concurrently.
            If Not __initialized Then
                ' The resource is read through this instance but stored in a shared field.
                ' Instances built after the flag is set reuse the stored object instead of reading
                ' it again.
                __stringResource = Me.ReadStringResource()
                ' VB array bounds are inclusive, so dependencies(1) holds two elements, indexes 0
                ' and 1.
                Dim dependencies(1) As String
                dependencies(0) = "~/FrontDesk/EmployeeSearch.aspx"
                dependencies(1) = "~/FrontDesk/EmployeeSearch.aspx.vb"
                ' Editing either of these files invalidates the compiled page.
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            ' ScriptTimeout is in seconds, so 30000000 is about 347 days. It is assigned on every
            ' construction, not only inside the first-time block.
            Me.Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' With auto events off, handlers such as Page_Load are not wired by name. Each handler
        ''' needs an explicit Handles clause or AddHandler.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Creates the page's ScriptManager and stores it in ScriptManger1. That field must be set
        ''' by the time grid rows bind, because each dependents button registers itself through it.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlScriptManger1() As ScriptManager
            Dim ctrl As ScriptManager = New ScriptManager()
            ' The field is assigned right after construction, before the control joins the tree.
            ' Other builders in this class reach the same instance through Me.ScriptManger1.
            Me.ScriptManger1 = ctrl
            ctrl.ID = "ScriptManger1"
            Return ctrl
        End Function

        ''' <summary>
        ''' Template body for UpdateProgess1. Each time the progress template is instantiated, this
        ''' adds one literal with the wait message to the container it is given.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control2(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            ' Shown while an asynchronous postback is pending, replacing the panel's idle state.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div class=""divLoadStatus"">" & vbCrLf & "                    Processing.. Please Wait...</div>" & vbCrLf & "            "))
        End Sub

        ''' <summary>
        ''' Builds the progress indicator. AssociatedUpdatePanelID is not set, so it appears during
        ''' an asynchronous postback from any UpdatePanel on the page. DisplayAfter is not set
        ''' either, so the default delay applies before the message shows.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdateProgess1() As UpdateProgress
            Dim ctrl As UpdateProgress = New UpdateProgress()
            Me.UpdateProgess1 = ctrl
            ' The progress markup is built from this delegate only when the template is
            ' instantiated.
            ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control2))
            ctrl.ID = "UpdateProgess1"
            Return ctrl
        End Function

        ''' <summary>
        ''' Hidden field placed first in the search panel. No value is assigned here, so it renders
        ''' empty until something sets it. On postback it carries back whatever the browser holds.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlhidHeight() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hidHeight = ctrl
            ' Renders as a hidden input, so its value posts back without being shown.
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidHeight"
            Return ctrl
        End Function

        ''' <summary>
        ''' Employee code filter box. The extra attributes set through IAttributeAccessor reach the
        ''' browser as written, and no code in this class reads them back.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltxtEmpid() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtEmpid = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "input_single")
            ' The pasteable attribute has no meaning to the server control. It is rendered as
            ' written, with an empty value.
            CType(ctrl, IAttributeAccessor).SetAttribute("pasteable", "")
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Employee Code")
            ' The employee code box takes focus when the page loads.
            CType(ctrl, IAttributeAccessor).SetAttribute("autofocus", "")
            ' The value starts empty in the tree. On a postback the posted text replaces it during
            ' postback data loading, so the box keeps what the user typed across postbacks.
            ctrl.Value = ""
            ctrl.Name = "txtEmpid"
            ctrl.ID = "txtEmpid"
            ' Rendered as a maxlength attribute, which limits typing in the browser. Posted values
            ' are not cut to 10 characters.
            ctrl.MaxLength = 10
            Return ctrl
        End Function

        ''' <summary>
        ''' Employee name filter box, built like the code box but without autofocus. Of the controls
        ''' built here, only txtEmpid asks for focus.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltxtEmpName() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtEmpName = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "input_single")
            CType(ctrl, IAttributeAccessor).SetAttribute("pasteable", "")
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Employee Name")
            ctrl.Name = "txtEmpName"
            ctrl.ID = "txtEmpName"
            ctrl.Value = ""
            ' Browser-side limit of 100 characters, not applied to the posted value.
            ctrl.MaxLength = 100
            Return ctrl
        End Function

        ''' <summary>
        ''' Department filter list. No options are added here, so the list renders with no choices
        ''' unless items are added before rendering. On postback its selection is taken from the
        ''' posted value.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlcmbEmpDept() As HtmlSelect
            Dim ctrl As HtmlSelect = New HtmlSelect()
            Me.cmbEmpDept = ctrl
            ' Every filter drop-down on the panel shares these two CSS classes, input_single2 and
            ' W93.
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "input_single2 W93")
            ctrl.Name = "cmbEmpDept"
            ctrl.ID = "cmbEmpDept"
            Return ctrl
        End Function

        ''' <summary>
        ''' Employee type filter list. It has no options in the tree, like the department list.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlcmbEmpType() As HtmlSelect
            Dim ctrl As HtmlSelect = New HtmlSelect()
            Me.cmbEmpType = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "input_single2 W93")
            ctrl.Name = "cmbEmpType"
            ctrl.ID = "cmbEmpType"
            Return ctrl
        End Function

        ''' <summary>
        ''' Country filter box, built like the name box apart from its placeholder and length limit.
        ''' The grid shows the matching data in the NATIONALITY column.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltxtEmpCountry() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtEmpCountry = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "input_single")
            CType(ctrl, IAttributeAccessor).SetAttribute("pasteable", "")
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Country")
            ctrl.Name = "txtEmpCountry"
            ctrl.ID = "txtEmpCountry"
            ctrl.Value = ""
            ' Browser-side limit of 30 characters, not applied to the posted value.
            ctrl.MaxLength = 30
            Return ctrl
        End Function

        ''' <summary>
        ''' Designation filter list, with no options in the tree. The grid shows the matching data
        ''' in the DESIGNATION column.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlcmbEmpDesignation() As HtmlSelect
            Dim ctrl As HtmlSelect = New HtmlSelect()
            Me.cmbEmpDesignation = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "input_single2 W93")
            ctrl.Name = "cmbEmpDesignation"
            ctrl.ID = "cmbEmpDesignation"
            Return ctrl
        End Function

        ''' <summary>
        ''' Join date filter box. It has no maxlength and no pasteable attribute, so the browser
        ''' sets no length limit. Its text is posted as typed, with no date parsing anywhere in this
        ''' class.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltxtEmpDateOfJoin() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtEmpDateOfJoin = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "input_single")
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Date Of Join")
            ctrl.Name = "txtEmpDateOfJoin"
            ctrl.ID = "txtEmpDateOfJoin"
            ctrl.Value = ""
            Return ctrl
        End Function

        ''' <summary>
        ''' Professional skills filter list. The grid's matching column binds SUBJECT and is headed
        ''' Professional Skills.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlcmbEmpProSkills() As HtmlSelect
            Dim ctrl As HtmlSelect = New HtmlSelect()
            Me.cmbEmpProSkills = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "input_single2 W93")
            ctrl.Name = "cmbEmpProSkills"
            ctrl.ID = "cmbEmpProSkills"
            Return ctrl
        End Function

        ''' <summary>
        ''' Qualification filter list. The grid shows the matching data in the QUALIFICATIONS
        ''' column.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlcmbEmpQualification() As HtmlSelect
            Dim ctrl As HtmlSelect = New HtmlSelect()
            Me.cmbEmpQualification = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "input_single2 W93")
            ctrl.Name = "cmbEmpQualification"
            ctrl.ID = "cmbEmpQualification"
            Return ctrl
        End Function

        ''' <summary>
        ''' Languages filter list. The grid shows the matching data in the KNOWNLANGUAGES column.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlcmbEmpLanguageKnown() As HtmlSelect
            Dim ctrl As HtmlSelect = New HtmlSelect()
            Me.cmbEmpLanguageKnown = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "input_single2 W93")
            ctrl.Name = "cmbEmpLanguageKnown"
            ctrl.ID = "cmbEmpLanguageKnown"
            Return ctrl
        End Function

        ''' <summary>
        ''' Inactive filter checkbox. No Checked value is set, so it starts cleared. On postback it
        ''' reads as checked only when the browser posts a value for it, because browsers leave
        ''' cleared checkboxes out of the form.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlchkEmpInactive() As HtmlInputCheckBox
            Dim ctrl As HtmlInputCheckBox = New HtmlInputCheckBox()
            Me.chkEmpInactive = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "X")
            ctrl.Name = "chkEmpInactive"
            ctrl.ID = "chkEmpInactive"
            Return ctrl
        End Function

        ''' <summary>
        ''' Search button of the panel. It is a server Button, so its Click event is raised on
        ''' postback. The first trigger of UpdatePanel1 names this ID and that event, which makes
        ''' the click an asynchronous postback.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnEmployeeSearch() As Button
            Dim ctrl As Button = New Button()
            Me.btnEmployeeSearch = ctrl
            ' The theme skin is applied before the properties below are set, so those assignments
            ' win over any skin values.
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "btnEmployeeSearch"
            ctrl.CssClass = "NewButton"
            ctrl.Text = "Search[Alt+R]"
            ' Renders as type="submit", so the button posts the form through the browser's own
            ' submit.
            ctrl.UseSubmitBehavior = True
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width: 100px; height: 30px;")
            ' The access key matches the "Alt+R" shown in the button text.
            ctrl.AccessKey = "R"
            ctrl.ToolTip = "Click for Appoinment Search"
            Return ctrl
        End Function

        ''' <summary>
        ''' Clear button. Its type is button, so a click does not submit the form by itself. The
        ''' second trigger of UpdatePanel1 names this ID with the ServerClick event.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnClear() As HtmlInputButton
            Dim ctrl As HtmlInputButton = New HtmlInputButton()
            Me.btnClear = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            ctrl.ID = "btnClear"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 100px;" & vbCrLf & "                                height: 30px; left: 30px; float: right; margin-right: 35px;")
            CType(ctrl, IAttributeAccessor).SetAttribute("title", "Click for Clear")
            ' The access key matches the "Clear[Alt+C]" label.
            CType(ctrl, IAttributeAccessor).SetAttribute("accesskey", "C")
            ctrl.Value = "Clear[Alt+C]"
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the search panel. Its child controls are added in render order, alternating
        ''' literal markup with the filter controls and ending with the Search and Clear buttons.
        ''' Some stretches of markup come from the string resource by offset and length instead of
        ''' inline strings.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlPatientSearch() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.PatientSearch = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "PatientSearch"
            ' The negative top margin pulls the search panel up 20 pixels.
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "color: #000; height: 100%; width: 100%;" & vbCrLf & "                    box-sizing: border-box; padding: 8px; margin-top: -20px;")
            ' Each local holds a child only between its builder call and AddParsedSubObject. The
            ' builders also store every control in a page field, so the controls stay reachable
            ' after this method returns.
            Dim heightHidden As HtmlInputHidden
            Dim qualificationSelect, languageSelect As HtmlSelect
            Dim inactiveCheck As HtmlInputCheckBox
            Dim searchButton As Button
            Dim clearButton As HtmlInputButton
            Dim empIdText, empNameText As HtmlInputText
            Dim deptSelect, typeSelect As HtmlSelect
            Dim countryText As HtmlInputText
            Dim designationSelect As HtmlSelect
            Dim joinDateText As HtmlInputText
            Dim skillsSelect As HtmlSelect
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            ' Inline literals and resource chunks together form the markup around the controls.
            ' Adding, removing or reordering a call changes the structure of the rendered HTML,
            ' not just where one control sits.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <div id=""DivLeftSelection"" class=""LGBorder"" style=""width: 100%; margin-top: 14px;" & vbCrLf & "                        background-color: rgba(133, 133, 133, 0.04); height: 100%;"">" & vbCrLf & "                        "))
            ' The hidden height field is the first control inside DivLeftSelection, ahead of every
            ' visible filter.
            heightHidden = Me.__BuildControlhidHeight()
            parser.AddParsedSubObject(heightHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <div class=""input_div marginp"">" & vbCrLf & "                            <p>" & vbCrLf & "                                Employee No</p>" & vbCrLf & "                            "))
            empIdText = Me.__BuildControltxtEmpid()
            parser.AddParsedSubObject(empIdText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </div>" & vbCrLf & "                        <div class=""input_div"">" & vbCrLf & "                            <p>" & vbCrLf & "                                Employee Name</p>" & vbCrLf & "                            "))
            empNameText = Me.__BuildControltxtEmpName()
            parser.AddParsedSubObject(empNameText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </div>" & vbCrLf & "                        <div class=""input_div"">" & vbCrLf & "                            <p>" & vbCrLf & "                                Department</p>" & vbCrLf & "                            " & vbCrLf & "                            "))
            deptSelect = Me.__BuildControlcmbEmpDept()
            parser.AddParsedSubObject(deptSelect)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </div>" & vbCrLf & "                        <div class=""input_div"">" & vbCrLf & "                            <p>" & vbCrLf & "                                Employee Type" & vbCrLf & "                            </p>" & vbCrLf & "                            "))
            typeSelect = Me.__BuildControlcmbEmpType()
            parser.AddParsedSubObject(typeSelect)
            ' The markup between the type list and the country box is read from the string
            ' resource at offset 0 for 274 characters, not held in an inline string.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 274, True))
            countryText = Me.__BuildControltxtEmpCountry()
            parser.AddParsedSubObject(countryText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </div>" & vbCrLf & "                    <div class=""input_div"">" & vbCrLf & "                        <p>" & vbCrLf & "                            Designation" & vbCrLf & "                        </p>" & vbCrLf & "                        "))
            designationSelect = Me.__BuildControlcmbEmpDesignation()
            parser.AddParsedSubObject(designationSelect)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </div>" & vbCrLf & "                    <div class=""input_div"">" & vbCrLf & "                        <p>" & vbCrLf & "                            Date of Join" & vbCrLf & "                        </p>" & vbCrLf & "                        "))
            joinDateText = Me.__BuildControltxtEmpDateOfJoin()
            parser.AddParsedSubObject(joinDateText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </div>" & vbCrLf & "                    <div class=""input_div"">" & vbCrLf & "                        <p>" & vbCrLf & "                            Professional Skills" & vbCrLf & "                        </p>" & vbCrLf & "                        "))
            skillsSelect = Me.__BuildControlcmbEmpProSkills()
            parser.AddParsedSubObject(skillsSelect)
            ' The second resource chunk runs from 274 to 564 and sits between the skills list and
            ' the qualification list.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(274, 290, True))
            qualificationSelect = Me.__BuildControlcmbEmpQualification()
            parser.AddParsedSubObject(qualificationSelect)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </div>" & vbCrLf & "                        <div class=""input_div"">" & vbCrLf & "                        <p>" & vbCrLf & "                            Languages Known" & vbCrLf & "                        </p>" & vbCrLf & "                        "))
            languageSelect = Me.__BuildControlcmbEmpLanguageKnown()
            parser.AddParsedSubObject(languageSelect)
            ' The chunk from 564 to 849 sits between the languages list and the inactive checkbox.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(564, 285, True))
            inactiveCheck = Me.__BuildControlchkEmpInactive()
            parser.AddParsedSubObject(inactiveCheck)
            ' The chunk from 849 to 1541 is the longest in the panel at 692 characters. It sits
            ' between the inactive checkbox and the Search button.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(849, 692, True))
            searchButton = Me.__BuildControlbtnEmployeeSearch()
            parser.AddParsedSubObject(searchButton)
            ' Only whitespace separates the two buttons, so they render in the same markup block,
            ' one after the other.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            clearButton = Me.__BuildControlbtnClear()
            parser.AddParsedSubObject(clearButton)
            ' Last chunk of the panel, from 1541 to 1811. The next chunk, in
            ' __BuildControl__control3, begins at 1811.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1541, 270, True))
            Return ctrl
        End Function

        ''' <summary>
        ''' Receives the grid's RowStyle. No AlternatingRowStyle is set, so alternating rows take
        ''' this style as well.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control4(ByVal __ctrl As TableItemStyle)
            ' Each data row is 25 pixels high.
            __ctrl.Height = New Unit(25.0R, UnitType.Pixel)
        End Sub

        ''' <summary>
        ''' Receives the grid's PagerSettings. The pager row appears only when the data spans more
        ''' than one page, which with PageSize 10 means more than 10 rows.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control5(ByVal __ctrl As PagerSettings)
            ' This mode shows page numbers plus First and Last links. The Next and Prev texts
            ' apply to the NextPrevious modes.
            __ctrl.Mode = PagerButtons.NumericFirstLast
            __ctrl.FirstPageText = "First"
            __ctrl.NextPageText = "Next"
            __ctrl.PreviousPageText = "Prev."
            __ctrl.LastPageText = "Last"
        End Sub

        ''' <summary>
        ''' Receives the grid's PagerStyle and gives the pager row the pgr CSS class.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control6(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "pgr"
        End Sub

        ''' <summary>
        ''' Builds the literal that fills one serial-number cell. A new instance is made for every
        ''' row the template is instantiated into.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control10() As DataBoundLiteralControl
            ' Two static strings and one bound string render as static 0, bound 0, static 1. The
            ' bound part is the serial number.
            Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                        ")
            ctrl.SetStaticString(1, vbCrLf & "                                    ")
            ' Binding waits for the DataBinding event, so the number is computed for each row when
            ' the grid binds, not when the literal is built.
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control10
            Return ctrl
        End Function

        ''' <summary>
        ''' Runs once per row as the grid binds. With paging off the offset is 0, so the row at
        ''' display index 4 shows 5.
        ''' </summary>
        Public Sub __DataBinding__control10(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            ' The literal's binding container is the GridViewRow that holds the template cell.
            ' That row supplies DisplayIndex, the row's position among the rows rendered on the
            ' current page.
            Dim Container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            ' The serial number counts across the whole data source, not just the current page. With
            ' PageSize 10, the first row of page 3 shows 21. Mono's DataItemIndex counts within the page,
            ' so the rows of the pages before it are added to the row's place on its page.
            target.SetDataBoundString(0, Convert.ToString(If(Me.grdEmployeeSearch.AllowPaging, Me.grdEmployeeSearch.PageIndex * Me.grdEmployeeSearch.PageSize, 0) + Container.DisplayIndex + 1, CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Template body for the serial-number column. Each time a row instantiates the template,
        ''' this adds the bound literal to the cell.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control9(ByVal __ctrl As Control)
            Dim literal As DataBoundLiteralControl = Me.__BuildControl__control10()
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(literal)
        End Sub

        ''' <summary>
        ''' Serial-number column, the first column added to the grid.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control8() As TemplateField
            Dim field As TemplateField = New TemplateField()
            ' No extract method is passed, so this template supports one-way binding only and
            ' returns no values for updates.
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control9), Nothing)
            ' The serial number column has no visibility checkbox either.
            field.HeaderText = "Sl#"
            Return field
        End Function

        ''' <summary>
        ''' Employee code column. BoundField reads EMPCODE by name from each data item, and binding
        ''' throws if the source has no field of that name.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control11() As BoundField
            Dim field As BoundField = New BoundField()
            field.DataField = "EMPCODE"
            field.HeaderText = "Employee No"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            field.Visible = True
            Return field
        End Function

        ''' <summary>
        ''' Builds the employee name label placed in each row of the name column.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control14() As Label
            Dim ctrl As Label = New Label()
            ctrl.TemplateControl = Me
            ' No SkinID is set, so ApplyStyleSheetSkin applies the page theme's default Label
            ' skin, if the theme has one. This happens before the ID and the binding handler are
            ' set.
            ctrl.ApplyStyleSheetSkin(Me)
            ' Every row gets a label with this ID. Each GridViewRow is a naming container, so the
            ' rendered IDs stay unique.
            ctrl.ID = "Patient"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control14
            Return ctrl
        End Function

        ''' <summary>
        ''' Fills the name label for one row as the grid binds.
        ''' </summary>
        Public Sub __DataBinding__control14(ByVal sender As Object, ByVal e As EventArgs)
            ' A DBNull or Nothing name converts to an empty string, so the label renders empty
            ' rather than failing.
            Dim target As Label = CType(sender, Label)
            Dim Container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            ' Me.Eval resolves against the data item currently being bound. It is only valid while
            ' the row is data binding, and Container is not used for it.
            target.Text = Convert.ToString(Me.Eval("EMPNAME"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Template body for the name column. It adds whitespace, the label and whitespace, in that
        ''' order, to each row's cell.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control13(ByVal __ctrl As Control)
            Dim nameLabel As Label
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            nameLabel = Me.__BuildControl__control14()
            parser.AddParsedSubObject(nameLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        End Sub

        ''' <summary>
        ''' Header style for the name column, left-aligned to match the bound columns.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control15(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        ''' <summary>
        ''' Item style for the name column. Besides left alignment it adds the PInfoTd class, which
        ''' only the name and blood group cells carry.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control16(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
            __ctrl.CssClass = "PInfoTd"
        End Sub

        ''' <summary>
        ''' Employee name column. It uses a template with a label instead of a BoundField, so each
        ''' of its cells holds a Label that can be found by the ID Patient within its row.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control12() As TemplateField
            Dim field As TemplateField = New TemplateField()
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control13), Nothing)
            field.HeaderText = "Employee Name"
            field.Visible = True
            ' The helper subs style the field's own HeaderStyle and ItemStyle objects, and the
            ' grid applies those to each header and data cell of the column.
            Me.__BuildControl__control15(field.HeaderStyle)
            Me.__BuildControl__control16(field.ItemStyle)
            Return field
        End Function

        ''' <summary>
        ''' Department column bound to DEPARTMENT. Like the other bound columns, it throws during
        ''' binding if that field is absent from the data.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control17() As BoundField
            Dim field As BoundField = New BoundField()
            field.DataField = "DEPARTMENT"
            field.HeaderText = "Department"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            field.Visible = True
            Return field
        End Function

        ''' <summary>
        ''' Designation column bound to DESIGNATION, at index 4.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control18() As BoundField
            Dim field As BoundField = New BoundField()
            field.DataField = "DESIGNATION"
            field.HeaderText = "Designation"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            field.Visible = True
            Return field
        End Function

        ''' <summary>
        ''' Employee type column bound to EMPTYPE, at index 5.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control19() As BoundField
            Dim field As BoundField = New BoundField()
            field.DataField = "EMPTYPE"
            field.HeaderText = "Employee Type"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            field.Visible = True
            Return field
        End Function

        ''' <summary>
        ''' Builds the blood group label placed in each row of the blood group column.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control22() As Label
            Dim ctrl As Label = New Label()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ' Repeated per row like the name label, and kept unique by the row's naming container.
            ctrl.ID = "lblBlodGroup"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control22
            Return ctrl
        End Function

        ''' <summary>
        ''' Fills the blood group label for one row. A DBNull or Nothing value renders as empty
        ''' text.
        ''' </summary>
        Public Sub __DataBinding__control22(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As Label = CType(sender, Label)
            Dim Container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            target.Text = Convert.ToString(Me.Eval("BLOODGROUP"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Template body for the blood group column, with the same shape as the name column's.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control21(ByVal __ctrl As Control)
            Dim bloodGroupLabel As Label
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            bloodGroupLabel = Me.__BuildControl__control22()
            parser.AddParsedSubObject(bloodGroupLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control23(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        ''' <summary>
        ''' Item style for the blood group cells, which share the name column's PInfoTd class.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control24(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
            __ctrl.CssClass = "PInfoTd"
        End Sub

        ''' <summary>
        ''' Blood group column at index 6. It is templated like the name column, so each cell holds
        ''' a label that can be found by the ID lblBlodGroup.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control20() As TemplateField
            Dim field As TemplateField = New TemplateField()
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control21), Nothing)
            field.HeaderText = "Blood Group"
            field.Visible = True
            Me.__BuildControl__control23(field.HeaderStyle)
            Me.__BuildControl__control24(field.ItemStyle)
            Return field
        End Function

        ''' <summary>
        ''' Phone column at index 7. The cells of a hidden column are not rendered, so its values do
        ''' not reach the browser while it stays hidden.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control25() As BoundField
            Dim field As BoundField = New BoundField()
            field.DataField = "PHONE"
            field.HeaderText = "Phone"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            ' Hidden at start to match its unchecked checkbox.
            field.Visible = False
            Return field
        End Function

        ''' <summary>
        ''' Mobile column bound to MOBILE, at index 8, hidden at start.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control26() As BoundField
            Dim field As BoundField = New BoundField()
            field.DataField = "MOBILE"
            field.HeaderText = "Mobile"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            field.Visible = False
            Return field
        End Function

        ''' <summary>
        ''' E-mail column bound to EMAIL, at index 9, hidden at start.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control27() As BoundField
            Dim field As BoundField = New BoundField()
            field.DataField = "EMAIL"
            field.HeaderText = "E-Mail"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            field.Visible = False
            Return field
        End Function

        ''' <summary>
        ''' Gender column bound to GENDER, at index 10, hidden at start.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control28() As BoundField
            Dim field As BoundField = New BoundField()
            field.DataField = "GENDER"
            field.HeaderText = "Gender"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            field.Visible = False
            Return field
        End Function

        ''' <summary>
        ''' Date of join column at index 11. No DataFormatString is set, so each value renders in
        ''' its default string form.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control29() As BoundField
            Dim field As BoundField = New BoundField()
            field.DataField = "DATEOFJOIN"
            field.HeaderText = "Date Of Join"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            field.Visible = False
            Return field
        End Function

        ''' <summary>
        ''' Qualification column bound to QUALIFICATIONS, at index 12, hidden at start.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control30() As BoundField
            Dim field As BoundField = New BoundField()
            field.DataField = "QUALIFICATIONS"
            field.HeaderText = "Qualification"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            field.Visible = False
            Return field
        End Function

        ''' <summary>
        ''' Languages column bound to KNOWNLANGUAGES, at index 13, hidden at start.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control31() As BoundField
            Dim field As BoundField = New BoundField()
            field.DataField = "KNOWNLANGUAGES"
            field.HeaderText = "Languages Known"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            field.Visible = False
            Return field
        End Function

        ''' <summary>
        ''' Professional skills column at index 14. It binds SUBJECT, so its header text and its
        ''' data field name differ.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control32() As BoundField
            Dim field As BoundField = New BoundField()
            field.DataField = "SUBJECT"
            field.Visible = False
            field.HeaderText = "Professional Skills"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            Return field
        End Function

        ''' <summary>
        ''' Country column at index 15, bound to NATIONALITY. It is the last column with a
        ''' visibility checkbox, chkNationality.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control33() As BoundField
            Dim field As BoundField = New BoundField()
            field.DataField = "NATIONALITY"
            field.HeaderText = "Country"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            field.Visible = False
            Return field
        End Function

        ''' <summary>
        ''' Patient ID column at index 16, bound to PT_NO.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control34() As BoundField
            Dim field As BoundField = New BoundField()
            field.DataField = "PT_NO"
            field.Visible = True
            ' Patient ID is visible and has no visibility checkbox, so the column panel cannot
            ' hide it.
            field.HeaderText = "Patient ID"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            Return field
        End Function

        ''' <summary>
        ''' Builds the dependents button placed in each row's last cell.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control37() As ImageButton
            Dim ctrl As ImageButton = New ImageButton()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ' This relative image path resolves against the page folder set in the constructor.
            ctrl.ImageUrl = "../Img/Edit.png"
            ' The command bubbles up to the grid's RowCommand event under this name. Handlers
            ' match on this exact string.
            ctrl.CommandName = "ShowDependents"
            ctrl.CssClass = "NewButton"
            ctrl.ID = "ExtrFoodBtnEdit"
            ctrl.ToolTip = "Show Dependents"
            ' A full postback: the dependents go into ModalDivForDependents, which lies outside UpdatePanel1.
            Me.ScriptManger1.RegisterPostBackControl(ctrl)
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control37
            Return ctrl
        End Function

        ''' <summary>
        ''' Sets the dependents button's visibility and command argument for one row as the grid
        ''' binds.
        ''' </summary>
        Public Sub __DataBinding__control37(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As ImageButton = CType(sender, ImageButton)
            ' Unlike the label handlers, this one reads through Container.DataItem. It indexes the
            ' row's data item by column name through late binding, so the item needs a
            ' string-keyed default indexer, as a DataRowView has.
            Dim Container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            ' DBNull is tested first because a late-bound DBNull > 0 comparison throws rather than
            ' returning False. The button shows only when depnCnt is a number above zero. Null,
            ' zero and negative counts all render it hidden.
            CType(target, IAttributeAccessor).SetAttribute("style", Convert.ToString(If(IsDBNull(Container.DataItem("depnCnt")), "padding: 2px;display:none;", If(Container.DataItem("depnCnt") > 0, "padding: 2px;", "padding: 2px;display:none;")), CultureInfo.CurrentCulture))
            ' The command argument carries the employee code, not a row index. A "ShowDependents"
            ' command therefore names the same employee on every page of the grid.
            target.CommandArgument = Convert.ToString(Container.DataItem("EMPCODE"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Template body for the dependents column. It wraps the image button in whitespace
        ''' literals inside each row's cell.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control36(ByVal __ctrl As Control)
            Dim dependentsButton As ImageButton
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            dependentsButton = Me.__BuildControl__control37()
            parser.AddParsedSubObject(dependentsButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        End Sub

        ''' <summary>
        ''' Dependents column at index 17, the last column of the grid.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control35() As TemplateField
            Dim field As TemplateField = New TemplateField()
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control36), Nothing)
            ' No header text is set, so this column has an empty header cell.
            Return field
        End Function

        ''' <summary>
        ''' Fills the grid's column collection in display order. The locals hold each field only
        ''' until it is added, and the collection keeps the fields after that.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control7(ByVal __ctrl As DataControlFieldCollection)
            ' Column indexes follow Add order. 0 is Sl#, 1-15 are the data columns that have a
            ' visibility checkbox, 16 is Patient ID and 17 is the dependents button. Any code that
            ' addresses columns by index depends on this order.
            Dim serialField As TemplateField = Me.__BuildControl__control8()
            __ctrl.Add(serialField)
            Dim emailField, genderField, joinDateField, qualificationField, languagesField, skillsField, countryField, patientField As BoundField
            Dim dependentsField As TemplateField
            Dim codeField As BoundField = Me.__BuildControl__control11()
            __ctrl.Add(codeField)
            Dim nameField As TemplateField = Me.__BuildControl__control12()
            __ctrl.Add(nameField)
            Dim departmentField As BoundField = Me.__BuildControl__control17()
            __ctrl.Add(departmentField)
            Dim designationField As BoundField = Me.__BuildControl__control18()
            __ctrl.Add(designationField)
            Dim typeField As BoundField = Me.__BuildControl__control19()
            __ctrl.Add(typeField)
            Dim bloodGroupField As TemplateField = Me.__BuildControl__control20()
            __ctrl.Add(bloodGroupField)
            Dim phoneField As BoundField = Me.__BuildControl__control25()
            __ctrl.Add(phoneField)
            Dim mobileField As BoundField = Me.__BuildControl__control26()
            __ctrl.Add(mobileField)
            emailField = Me.__BuildControl__control27()
            __ctrl.Add(emailField)
            genderField = Me.__BuildControl__control28()
            __ctrl.Add(genderField)
            joinDateField = Me.__BuildControl__control29()
            __ctrl.Add(joinDateField)
            qualificationField = Me.__BuildControl__control30()
            __ctrl.Add(qualificationField)
            languagesField = Me.__BuildControl__control31()
            __ctrl.Add(languagesField)
            skillsField = Me.__BuildControl__control32()
            __ctrl.Add(skillsField)
            countryField = Me.__BuildControl__control33()
            __ctrl.Add(countryField)
            patientField = Me.__BuildControl__control34()
            __ctrl.Add(patientField)
            dependentsField = Me.__BuildControl__control35()
            __ctrl.Add(dependentsField)
        End Sub

        ''' <summary>
        ''' Builds the result grid and stores it in grdEmployeeSearch before setting its properties.
        ''' The serial-number handler reads that field's paging values, so it sees this same
        ''' instance.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlgrdEmployeeSearch() As GridView
            Dim ctrl As GridView = New GridView()
            Me.grdEmployeeSearch = ctrl
            ' No SkinID is set, so the theme's default GridView skin is applied first, and the
            ' settings below then override any matching skin values.
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "grdEmployeeSearch"
            ctrl.CssClass = "CommonTable dataTable grdPatient"
            ctrl.BorderStyle = BorderStyle.None
            ctrl.CellSpacing = 0
            ctrl.CellPadding = 4
            ' With paging on, a pager click raises PageIndexChanging, which must be handled for
            ' the page change to take effect. The resulting PageIndex also feeds the serial-number
            ' offset.
            ctrl.AllowPaging = True
            ' Only the columns declared below appear. Fields such as depnCnt are read during
            ' binding but never get a column of their own.
            ctrl.AutoGenerateColumns = False
            ' Ten rows per page. The serial number column keeps counting across pages.
            ctrl.PageSize = 10
            ctrl.GridLines = GridLines.None
            ' Fills the width of its container.
            ctrl.Width = New Unit(100.0R, UnitType.Percentage)
            Me.__BuildControl__control4(ctrl.RowStyle)
            Me.__BuildControl__control5(ctrl.PagerSettings)
            Me.__BuildControl__control6(ctrl.PagerStyle)
            ' The columns are added after the styles. The grid creates rows only when it binds, so
            ' this order does not change how the rows render.
            Me.__BuildControl__control7(ctrl.Columns)
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the results area, a div that wraps the grid inside the scroll container opened
        ''' and closed by the two literals around it.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlSearchListDiv() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.SearchListDiv = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "SearchListDiv"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "height: 93%; margin: 0px; padding: 0px;" & vbCrLf & "                    box-sizing: border-box;")
            Dim grid As GridView
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            ' Horizontal scrolling lets wide rows scroll sideways when many columns are shown.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <div id=""divPatientGrid"" style=""box-sizing: border-box; width: 99%; padding: 0px;" & vbCrLf & "                        margin: 0px; left: 10px; overflow-x: auto; overflow-y: hidden;"">" & vbCrLf & "                        "))
            grid = Me.__BuildControlgrdEmployeeSearch()
            parser.AddParsedSubObject(grid)
            parser.AddParsedSubObject(New LiteralControl("                        " & vbCrLf & "                    </div>" & vbCrLf & "                "))
            Return ctrl
        End Function

        ''' <summary>
        ''' A right-floated div that renders a close image. It has a server ID but raises no server
        ''' event.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnClose() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.btnClose = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "float: right;")
            ctrl.ID = "btnClose"
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <img src=""../Img/boxclose.png"">" & vbCrLf & "                        "))
            Return ctrl
        End Function

        ''' <summary>
        ''' On postback, Checked is taken from the form. A box the user cleared comes back False
        ''' even though it starts True here.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlchkEmpId() As HtmlInputCheckBox
            Dim ctrl As HtmlInputCheckBox = New HtmlInputCheckBox()
            Me.chkEmpId = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            ctrl.ID = "chkEmpId"
            ctrl.Name = "chkEmpId"
            ' All column checkboxes share tabindex 20, so among themselves they are tabbed in
            ' document order.
            CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "20")
            ' Checked at start to match the visible column it controls.
            ctrl.Checked = True
            Return ctrl
        End Function

        ''' <summary>
        ''' Employee name checkbox. It starts checked, and the label rendered after the resource
        ''' chunk that follows it refers to it.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlchkEmpName() As HtmlInputCheckBox
            Dim ctrl As HtmlInputCheckBox = New HtmlInputCheckBox()
            Me.chkEmpName = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            ctrl.ID = "chkEmpName"
            ctrl.Name = "chkEmpName"
            CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "20")
            ctrl.Checked = True
            Return ctrl
        End Function

        ''' <summary>
        ''' Department checkbox. It starts checked, and its label refers to it through the for
        ''' attribute chkDepartment.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlchkDepartment() As HtmlInputCheckBox
            Dim ctrl As HtmlInputCheckBox = New HtmlInputCheckBox()
            Me.chkDepartment = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            ctrl.Name = "chkDepartment"
            ctrl.ID = "chkDepartment"
            CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "20")
            ctrl.Checked = True
            Return ctrl
        End Function

        ''' <summary>
        ''' Designation checkbox. It starts checked, and its label is given by the inline literal
        ''' that follows it.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlchkDesignation() As HtmlInputCheckBox
            Dim ctrl As HtmlInputCheckBox = New HtmlInputCheckBox()
            Me.chkDesignation = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            ctrl.Name = "chkDesignation"
            ctrl.ID = "chkDesignation"
            CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "20")
            ctrl.Checked = True
            Return ctrl
        End Function

        ''' <summary>
        ''' Employee type checkbox. It starts checked, and its label is given by the inline literal
        ''' that follows it.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlchkEmpType() As HtmlInputCheckBox
            Dim ctrl As HtmlInputCheckBox = New HtmlInputCheckBox()
            Me.chkEmpType = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            ctrl.Name = "chkEmpType"
            ctrl.ID = "chkEmpType"
            CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "20")
            ctrl.Checked = True
            Return ctrl
        End Function

        ''' <summary>
        ''' Blood group checkbox, the last checkbox that starts checked. It is followed by the
        ''' resource chunk from 2966 to 3305.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlchkEmpBlodGrp() As HtmlInputCheckBox
            Dim ctrl As HtmlInputCheckBox = New HtmlInputCheckBox()
            Me.chkEmpBlodGrp = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            ' HtmlInputControl ignores a Name assignment and always posts under UniqueID. A
            ' checkbox without a Name line posts the same way as one with it.
            ctrl.ID = "chkEmpBlodGrp"
            CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "20")
            ctrl.Checked = True
            Return ctrl
        End Function

        ''' <summary>
        ''' Phone checkbox. Checked is not assigned, so the box renders without the checked
        ''' attribute.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlchkPhone() As HtmlInputCheckBox
            Dim ctrl As HtmlInputCheckBox = New HtmlInputCheckBox()
            Me.chkPhone = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            ctrl.ID = "chkPhone"
            CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "20")
            Return ctrl
        End Function

        ''' <summary>
        ''' Mobile checkbox. It starts cleared and is labelled by the inline literal after it.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlchkMobile() As HtmlInputCheckBox
            Dim ctrl As HtmlInputCheckBox = New HtmlInputCheckBox()
            Me.chkMobile = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            ctrl.ID = "chkMobile"
            CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "20")
            Return ctrl
        End Function

        ''' <summary>
        ''' E-mail checkbox. It starts cleared, like every checkbox from Phone onward.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlchkEmail() As HtmlInputCheckBox
            Dim ctrl As HtmlInputCheckBox = New HtmlInputCheckBox()
            Me.chkEmail = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            ctrl.Name = "chkEmail"
            ctrl.ID = "chkEmail"
            CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "20")
            Return ctrl
        End Function

        ''' <summary>
        ''' Gender checkbox, which starts cleared.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlchkGender() As HtmlInputCheckBox
            Dim ctrl As HtmlInputCheckBox = New HtmlInputCheckBox()
            Me.chkGender = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            ctrl.Name = "chkGender"
            ctrl.ID = "chkGender"
            CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "20")
            Return ctrl
        End Function

        ''' <summary>
        ''' Join date checkbox, which starts cleared.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlchkJoinDate() As HtmlInputCheckBox
            Dim ctrl As HtmlInputCheckBox = New HtmlInputCheckBox()
            Me.chkJoinDate = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            ctrl.Name = "chkJoinDate"
            ctrl.ID = "chkJoinDate"
            CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "20")
            Return ctrl
        End Function

        ''' <summary>
        ''' Qualification checkbox. It starts cleared and is followed by the resource chunk from
        ''' 3305 to 3656.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlchkQuali() As HtmlInputCheckBox
            Dim ctrl As HtmlInputCheckBox = New HtmlInputCheckBox()
            Me.chkQuali = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            ctrl.Name = "chkQuali"
            ctrl.ID = "chkQuali"
            CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "20")
            Return ctrl
        End Function

        ''' <summary>
        ''' Languages checkbox, which starts cleared.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlchkLangKnown() As HtmlInputCheckBox
            Dim ctrl As HtmlInputCheckBox = New HtmlInputCheckBox()
            Me.chkLangKnown = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            ctrl.Name = "chkLangKnown"
            ctrl.ID = "chkLangKnown"
            CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "20")
            Return ctrl
        End Function

        ''' <summary>
        ''' Professional skills checkbox, which starts cleared.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlchkProf() As HtmlInputCheckBox
            Dim ctrl As HtmlInputCheckBox = New HtmlInputCheckBox()
            Me.chkProf = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            ctrl.Name = "chkProf"
            ctrl.ID = "chkProf"
            CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "20")
            Return ctrl
        End Function

        ''' <summary>
        ''' Country checkbox, the fifteenth and last. It is followed by the resource chunk from 3656
        ''' to 4012.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlchkNationality() As HtmlInputCheckBox
            Dim ctrl As HtmlInputCheckBox = New HtmlInputCheckBox()
            Me.chkNationality = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            ctrl.ID = "chkNationality"
            CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "20")
            Return ctrl
        End Function

        ''' <summary>
        ''' OK button of the column list, rendered as a button element rather than an input.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnOK() As HtmlButton
            Dim ctrl As HtmlButton = New HtmlButton()
            Me.btnOK = ctrl
            ctrl.ID = "btnOK"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            ' A submit-type button posts the form when clicked, even with no server handler
            ' attached.
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "submit")
            ' Positioned absolutely, so its placement depends on the nearest positioned ancestor.
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "position: absolute;" & vbCrLf & "                                    right: 10px; top: 7px; width: 50px;")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            ' The text sits between whitespace literals, so it becomes the content of the button
            ' element rather than a value attribute.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    OK" & vbCrLf & "                                "))
            Return ctrl
        End Function

        ''' <summary>
        ''' A list holding the OK button in one item. Hiding this list hides the button as well,
        ''' because the button is its child.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlbtndivok() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("ul")
            Me.btndivok = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "btndivok"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "ftr_btn")
            ' Visible at start, so the OK button renders with the column list.
            ctrl.Visible = True
            Dim okButton As HtmlButton
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <li>" & vbCrLf & "                                "))
            okButton = Me.__BuildControlbtnOK()
            parser.AddParsedSubObject(okButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </li>" & vbCrLf & "                        "))
            Return ctrl
        End Function

        ''' <summary>
        ''' Content template of UpdatePanel1, run when the panel instantiates it. It builds the
        ''' search panel, the results area and then the column-visibility table, with its fifteen
        ''' checkboxes and the OK list, all interleaved with markup.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control3(ByVal __ctrl As Control)
            Dim searchDiv As HtmlGenericControl
            Dim phoneCheck, mobileCheck, emailCheck, genderCheck, joinDateCheck, qualificationCheck, languageCheck, skillsCheck, nationalityCheck As HtmlInputCheckBox
            Dim okList, listDiv, closeDiv As HtmlGenericControl
            ' The fifteen checkboxes match grid columns 1 to 15 in the same order. The first six
            ' start checked, like the first six data columns, which start visible. The other nine
            ' start unchecked and hidden.
            Dim empIdCheck, empNameCheck, departmentCheck, designationCheck, empTypeCheck, bloodGroupCheck As HtmlInputCheckBox
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            searchDiv = Me.__BuildControlPatientSearch()
            parser.AddParsedSubObject(searchDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            ' The results area follows the search panel and comes before the markup of the
            ' column-visibility section.
            listDiv = Me.__BuildControlSearchListDiv()
            parser.AddParsedSubObject(listDiv)
            ' This markup chunk starts at 1811 and runs 579 characters, ending at 2390, where the
            ' next chunk starts.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1811, 579, True))
            closeDiv = Me.__BuildControlbtnClose()
            parser.AddParsedSubObject(closeDiv)
            ' The chunk from 2390 to 2686 follows the close div and leads into the first checkbox.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2390, 296, True))
            empIdCheck = Me.__BuildControlchkEmpId()
            parser.AddParsedSubObject(empIdCheck)
            ' The label finds its checkbox by rendered id. Moving the checkbox into a naming
            ' container changes that id, and the label stops toggling it.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                <label for=""chkEmpId"">Employee No</label> " & vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                "))
            empNameCheck = Me.__BuildControlchkEmpName()
            parser.AddParsedSubObject(empNameCheck)
            ' The chunk from 2686 to 2966 sits between the name and department checkboxes, where
            ' the neighbouring gaps use inline literals.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2686, 280, True))
            departmentCheck = Me.__BuildControlchkDepartment()
            parser.AddParsedSubObject(departmentCheck)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                <label for=""chkDepartment"">Department</label> " & vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                "))
            designationCheck = Me.__BuildControlchkDesignation()
            parser.AddParsedSubObject(designationCheck)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                <label for=""chkDesignation"">Designation</label>" & vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                "))
            empTypeCheck = Me.__BuildControlchkEmpType()
            parser.AddParsedSubObject(empTypeCheck)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                <label for=""chkEmpType"">Employee Type</label>" & vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                "))
            bloodGroupCheck = Me.__BuildControlchkEmpBlodGrp()
            parser.AddParsedSubObject(bloodGroupCheck)
            ' The chunk from 2966 to 3305 separates the blood group checkbox from the phone
            ' checkbox.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2966, 339, True))
            phoneCheck = Me.__BuildControlchkPhone()
            parser.AddParsedSubObject(phoneCheck)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                <label for=""chkPhone"">Phone</label>" & vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                "))
            mobileCheck = Me.__BuildControlchkMobile()
            parser.AddParsedSubObject(mobileCheck)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                <label for=""chkMobile"">Mobile</label>" & vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                "))
            emailCheck = Me.__BuildControlchkEmail()
            parser.AddParsedSubObject(emailCheck)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                <label for=""chkEmail"">E-Mail</label>" & vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                "))
            genderCheck = Me.__BuildControlchkGender()
            parser.AddParsedSubObject(genderCheck)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                <label for=""chkGender"">Gender</label>" & vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                "))
            joinDateCheck = Me.__BuildControlchkJoinDate()
            parser.AddParsedSubObject(joinDateCheck)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                <label for=""chkJoinDate"">Date Of Join</label>" & vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                "))
            qualificationCheck = Me.__BuildControlchkQuali()
            parser.AddParsedSubObject(qualificationCheck)
            ' The chunk from 3305 to 3656 separates the qualification and languages checkboxes.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3305, 351, True))
            languageCheck = Me.__BuildControlchkLangKnown()
            parser.AddParsedSubObject(languageCheck)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                <label for=""chkLangKnown"">Languages Known</label>" & vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                "))
            skillsCheck = Me.__BuildControlchkProf()
            parser.AddParsedSubObject(skillsCheck)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                <label for=""chkProf"">Professional Skills</label>" & vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                "))
            nationalityCheck = Me.__BuildControlchkNationality()
            parser.AddParsedSubObject(nationalityCheck)
            ' The chunk from 3656 to 4012 follows the last checkbox. The next offset, 4012, is
            ' used by the form builder.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3656, 356, True))
            okList = Me.__BuildControlbtndivok()
            parser.AddParsedSubObject(okList)
            ' The closing literal ends the template's markup with two div closings.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </div>" & vbCrLf & "                </div>" & vbCrLf & "                "))
        End Sub

        ''' <summary>
        ''' Trigger for the Search button, built as an AsyncPostBackTrigger so that its postback
        ''' updates the panel without a full page load.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control39() As AsyncPostBackTrigger
            Dim trigger As AsyncPostBackTrigger = New AsyncPostBackTrigger()
            ' The control is looked up by ID when the panel loads. Renaming the button without
            ' updating this ID makes the trigger throw because the control cannot be found.
            trigger.ControlID = "btnEmployeeSearch"
            ' The event name must be an event of the target type. Button raises Click, and
            ' HtmlInputButton raises ServerClick.
            trigger.EventName = "Click"
            Return trigger
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control40() As AsyncPostBackTrigger
            Dim trigger As AsyncPostBackTrigger = New AsyncPostBackTrigger()
            trigger.ControlID = "btnClear"
            trigger.EventName = "ServerClick"
            Return trigger
        End Function

        ''' <summary>
        ''' Adds both triggers to the panel. Both buttons sit inside the panel's own template, where
        ''' ChildrenAsTriggers, left at its default of True, also makes their postbacks
        ''' asynchronous.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control38(ByVal __ctrl As UpdatePanelTriggerCollection)
            Dim searchTrigger As AsyncPostBackTrigger = Me.__BuildControl__control39()
            __ctrl.Add(searchTrigger)
            Dim clearTrigger As AsyncPostBackTrigger = Me.__BuildControl__control40()
            __ctrl.Add(clearTrigger)
        End Sub

        ''' <summary>
        ''' Builds UpdatePanel1. UpdateMode is not set, so it keeps the default Always and refreshes
        ''' on every asynchronous postback from the page.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdatePanel1() As UpdatePanel
            Dim ctrl As UpdatePanel = New UpdatePanel()
            Me.UpdatePanel1 = ctrl
            ' Controls inside this template are created only when the panel instantiates it. Until
            ' then, fields such as grdEmployeeSearch and the column checkboxes stay Nothing.
            ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control3))
            ctrl.ID = "UpdatePanel1"
            Me.__BuildControl__control38(ctrl.Triggers)
            Return ctrl
        End Function

        ''' <summary>
        ''' Column-visibility button in the bottom bar. Its type is button, and no server event is
        ''' wired to it here.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnViewColumn() As HtmlInputButton
            Dim ctrl As HtmlInputButton = New HtmlInputButton()
            Me.btnViewColumn = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            ctrl.ID = "btnViewColumn"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            ctrl.Value = "Change Column Visibility"
            CType(ctrl, IAttributeAccessor).SetAttribute("title", "Click to Show/Hide Columns")
            Return ctrl
        End Function

        ''' <summary>
        ''' Export button in the bottom bar. Its type is button, and no server event is wired to it
        ''' here.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnExportExcel() As HtmlInputButton
            Dim ctrl As HtmlInputButton = New HtmlInputButton()
            Me.btnExportExcel = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            ctrl.ID = "btnExportExcel"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            ctrl.Value = "Export to Excel"
            CType(ctrl, IAttributeAccessor).SetAttribute("title", "Click to Download as Excel")
            Return ctrl
        End Function

        ''' <summary>
        ''' Back button in the bottom bar, 70 pixels wide, with no server event wired to it here.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlimgViewSearch() As HtmlInputButton
            Dim ctrl As HtmlInputButton = New HtmlInputButton()
            Me.imgViewSearch = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            ctrl.ID = "imgViewSearch"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 70px;")
            ctrl.Value = "Back"
            CType(ctrl, IAttributeAccessor).SetAttribute("title", "Back to Search Screen")
            Return ctrl
        End Function

        ''' <summary>
        ''' Bottom button bar. It is built outside UpdatePanel1, so an asynchronous postback from
        ''' the panel does not re-render it.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnDiv() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("ul")
            Me.btnDiv = ctrl
            ctrl.ID = "btnDiv"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "ftr_btn")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "border-top: 0px; text-align: right;" & vbCrLf & "                padding: 8px; background-color: #e4e4e4;")
            Dim viewColumnButton, exportButton, backButton As HtmlInputButton
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <li>" & vbCrLf & "                    "))
            viewColumnButton = Me.__BuildControlbtnViewColumn()
            parser.AddParsedSubObject(viewColumnButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </li>" & vbCrLf & "                <li>" & vbCrLf & "                    "))
            exportButton = Me.__BuildControlbtnExportExcel()
            parser.AddParsedSubObject(exportButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </li>" & vbCrLf & "                <li>" & vbCrLf & "                    "))
            backButton = Me.__BuildControlimgViewSearch()
            parser.AddParsedSubObject(backButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </li>" & vbCrLf & "            "))
            Return ctrl
        End Function

        ''' <summary>
        ''' Footer container that holds the button bar. It is built outside the panel, so it keeps
        ''' its browser-side state across asynchronous postbacks.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControldivdemmy() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.divdemmy = ctrl
            ctrl.ID = "divdemmy"
            ' Fixed near the bottom of the viewport and hidden at start.
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "height: 20px; position: fixed; bottom: 23px;" & vbCrLf & "            text-align: center; width: 100%; display: none;")
            Dim buttonList As HtmlGenericControl
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            buttonList = Me.__BuildControlbtnDiv()
            parser.AddParsedSubObject(buttonList)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            Return ctrl
        End Function

        ''' <summary>
        ''' Container for the dependents content. It sits outside UpdatePanel1, inside the DialogDIv
        ''' markup.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlModalDivForDependents() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.ModalDivForDependents = ctrl
            ctrl.ID = "ModalDivForDependents"
            ' Starts hidden and holds only whitespace.
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the single server form that holds every interactive control. Its children come in
        ''' this order: the script manager, resource markup, the progress indicator, the panel, the
        ''' footer and the dependents dialog.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlfrmPatientSearch() As HtmlForm
            Dim ctrl As HtmlForm = New HtmlForm()
            Me.frmPatientSearch = ctrl
            ctrl.ID = "frmPatientSearch"
            Dim scriptManager As ScriptManager
            Dim progress As UpdateProgress
            Dim panel As UpdatePanel
            Dim dummyDiv, dependentsDiv As HtmlGenericControl
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            ' The script manager is added first inside the form. UpdatePanel and UpdateProgress
            ' need a ScriptManager on the page, and a page may have only one.
            scriptManager = Me.__BuildControlScriptManger1()
            parser.AddParsedSubObject(scriptManager)
            ' This chunk covers 4012 to 4273. The page's opening markup chunk begins right after
            ' it.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4012, 261, True))
            progress = Me.__BuildControlUpdateProgess1()
            parser.AddParsedSubObject(progress)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            panel = Me.__BuildControlUpdatePanel1()
            parser.AddParsedSubObject(panel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            dummyDiv = Me.__BuildControldivdemmy()
            parser.AddParsedSubObject(dummyDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div id=""DialogDIv"">" & vbCrLf & "                    "))
            dependentsDiv = Me.__BuildControlModalDivForDependents()
            parser.AddParsedSubObject(dependentsDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </div>" & vbCrLf & "    </div>" & vbCrLf & vbCrLf & "    " & vbCrLf & "    "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As frontdesk_employeesearch_aspx)
            ' With event validation off, the page does not check that postback events and posted
            ' values match what was rendered. For example, a drop-down value added in the browser
            ' is accepted on postback.
            __ctrl.EnableEventValidation = False
            ' Culture is set before any control is created, so property values parsed while
            ' building the tree use the request culture.
            Me.InitializeCulture()
            Dim form As HtmlForm
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            ' Resource chunks are (offset, length) pairs laid end to end, each starting where the
            ' previous one ends: 0+274=274, 274+290=564, 564+285=849, 849+692=1541, and so on up
            ' to 4273+10173=14446. Changing the length of one chunk shifts the offset of every
            ' chunk after it.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4273, 10173, True))
            ' The form follows the leading resource chunk. The literal added after it closes the
            ' body and html elements.
            form = Me.__BuildControlfrmPatientSearch()
            parser.AddParsedSubObject(form)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            ' The string resource pointer has to be set before the control tree is built. Every
            ' CreateResourceBasedLiteralControl call reads its markup out of that resource, so
            ' building the tree first would leave those literals nothing to read.
            Me.SetStringResourcePointer(__stringResource, 0)
            ' Build the control tree before registering file dependencies.
            Me.__BuildControlTree(Me)
            ' Each instance attaches the dependency list that was built once in the constructor
            ' and kept in the shared field.
            Me.AddWrappedFileDependencies(__fileDependencies)
            ' This marks the request collections for validation. Reading a form value that looks
            ' like markup then throws HttpRequestValidationException instead of returning the
            ' value.
            Me.Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            ' This value identifies the page type in view state. Changing it makes view state
            ' posted from an earlier page render fail to load.
            Return -1971794494
        End Function

        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
            ' Passes straight to the base page handler.
            MyBase.ProcessRequest(context)
        End Sub

    End Class

End Namespace
