Option Explicit On

Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Public Class searchappointment_aspx
    Inherits Global.SearchAppointment
    Implements System.Web.SessionState.IRequiresSessionState

    Private Shared __initialized As Boolean

    Private Shared __stringResource As Object

    Private Shared __fileDependencies As Object

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        Me.AppRelativeVirtualPath = "~/SearchAppointment.aspx"
        If Not __initialized Then
            __stringResource = Me.ReadStringResource()
            Dim dependencies(1) As String
            dependencies(0) = "~/SearchAppointment.aspx"
            dependencies(1) = "~/SearchAppointment.aspx.vb"
            __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            __initialized = True
        End If
    End Sub

    Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
        Get
            Return False
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlScriptManager2() As ScriptManager
        Dim ctrl As New ScriptManager()
        Me.ScriptManager2 = ctrl
        ctrl.ID = "ScriptManager2"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control2(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <div class=""divLoadStatus"">Processing.. Please Wait...</div>" & vbCrLf & "                    "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldivLoadMessage() As UpdateProgress
        Dim ctrl As New UpdateProgress()
        Me.divLoadMessage = ctrl
        ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control2))
        ctrl.ID = "divLoadMessage"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtSearchPatientID() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        Me.txtSearchPatientID = ctrl
        ctrl.TemplateControl = Me
        ctrl.Name = "txtPatientID"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtSearchPatientID"
        CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return ValidAlphabet(event);")
        ctrl.MaxLength = 10
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Patient ID")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "AppSearchText")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 15%")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtSearchFullName() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        Me.txtSearchFullName = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtSearchFullName"
        CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return ValidAlphabet(event);")
        ctrl.MaxLength = 40
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Patient Name")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "AppSearchText AlphabetsOnly")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 15%; margin-top: 3px;")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtSearchGender() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        Me.txtSearchGender = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtSearchGender"
        CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return ValidAlphabet(event);")
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "M/F/T/O")
        CType(ctrl, IAttributeAccessor).SetAttribute("title", "Gender [M/F/T/O]")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "AppSearchText AlphabetsOnly")
        ctrl.MaxLength = 1
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 10%; margin-top: 3px; text-transform: uppercase;")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtSearchDOB() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        Me.txtSearchDOB = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtSearchDOB"
        ctrl.MaxLength = 10
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "DOB [dd/mm/yyyy]")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "AppSearchText")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 16%; margin-top: 3px;")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtSearchMobile() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        Me.txtSearchMobile = ctrl
        ctrl.TemplateControl = Me
        ctrl.Name = "txtSearchMobile"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtSearchMobile"
        CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return numPlusOnly(event);")
        ctrl.MaxLength = 25
        CType(ctrl, IAttributeAccessor).SetAttribute("title", "Give Mobile")
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Mobile")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "AppSearchText")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 15%")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtSearchEmail() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        Me.txtSearchEmail = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtSearchEmail"
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Email")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "AppSearchText")
        ctrl.MaxLength = 70
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 15%; margin-top: 3px;")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidDoCode() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        Me.hidDoCode = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidDoCode"
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Doctor")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "AppSearchText")
        CType(ctrl, IAttributeAccessor).SetAttribute("maxlength", "70")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 15%; margin-top: 3px;")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtSearchNationality() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        Me.txtSearchNationality = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtSearchNationality"
        CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return alphabetOnly(event);")
        ctrl.MaxLength = 20
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Nationality")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "AppSearchText")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 15%; margin-top: 3px; display: none")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnSearch() As HtmlButton
        Dim ctrl As New HtmlButton()
        Me.btnSearch = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        ctrl.ID = "btnSearch"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        CType(ctrl, IAttributeAccessor).SetAttribute("title", "Search")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "cursor:pointer;width: 100px; height: 30px;")
        Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                Search [Alt+R]"))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnClear() As HtmlButton
        Dim ctrl As New HtmlButton()
        Me.btnClear = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "btnClear"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "cursor:pointer;width: 100px; height: 30px;")
        Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                Clear [Alt+C]"))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlchkSearchUnRegistered() As HtmlInputCheckBox
        Dim ctrl As New HtmlInputCheckBox()
        Me.chkSearchUnRegistered = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
        ctrl.ID = "chkSearchUnRegistered"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control4(ByVal __ctrl As Control)
        Dim patientIdBox As HtmlInputText
        Dim clearButton As HtmlButton
        Dim unregisteredCheck As HtmlInputCheckBox
        Dim fullNameBox, genderBox, dobBox, mobileBox, emailBox As HtmlInputText
        Dim doctorCodeField As HtmlInputHidden
        Dim nationalityBox As HtmlInputText
        Dim searchButton As HtmlButton
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        patientIdBox = Me.__BuildControltxtSearchPatientID()
        parser.AddParsedSubObject(patientIdBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            " & vbCrLf & "                            "))
        fullNameBox = Me.__BuildControltxtSearchFullName()
        parser.AddParsedSubObject(fullNameBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        genderBox = Me.__BuildControltxtSearchGender()
        parser.AddParsedSubObject(genderBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                            "))
        dobBox = Me.__BuildControltxtSearchDOB()
        parser.AddParsedSubObject(dobBox)
        parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & vbCrLf & "                            "))
        mobileBox = Me.__BuildControltxtSearchMobile()
        parser.AddParsedSubObject(mobileBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                            "))
        emailBox = Me.__BuildControltxtSearchEmail()
        parser.AddParsedSubObject(emailBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        " & vbCrLf & "                            "))
        doctorCodeField = Me.__BuildControlhidDoCode()
        parser.AddParsedSubObject(doctorCodeField)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        nationalityBox = Me.__BuildControltxtSearchNationality()
        parser.AddParsedSubObject(nationalityBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                      " & vbCrLf & "                              " & vbCrLf & vbCrLf & "                    " & vbCrLf & "                         " & vbCrLf & "                         <div style=""float :right;margin-right:5px;"">" & vbCrLf & "                              "))
        searchButton = Me.__BuildControlbtnSearch()
        parser.AddParsedSubObject(searchButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        clearButton = Me.__BuildControlbtnClear()
        parser.AddParsedSubObject(clearButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                         </div>" & vbCrLf & "                            <div style=""float: right; margin-right: 10px; background-color: #e0e0e0; padding: 5px;"">" & vbCrLf & "                                  "))
        unregisteredCheck = Me.__BuildControlchkSearchUnRegistered()
        parser.AddParsedSubObject(unregisteredCheck)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <label for=""chkSearchUnRegistered"" style=""cursor:pointer;"">Search Unregistered</label>" & vbCrLf & "                            </div>" & vbCrLf & vbCrLf & "                        "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlUpdatePanel1() As UpdatePanel
        Dim ctrl As New UpdatePanel()
        Me.UpdatePanel1 = ctrl
        ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control4))
        ctrl.ID = "UpdatePanel1"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control3() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        Dim panel As UpdatePanel
        Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        panel = Me.__BuildControlUpdatePanel1()
        parser.AddParsedSubObject(panel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control6(ByVal __ctrl As TableItemStyle)
        __ctrl.CssClass = "grdAltItemStyle DocRow"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control7(ByVal __ctrl As TableItemStyle)
        __ctrl.CssClass = "grdItemStyle DocRow"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control8(ByVal __ctrl As TableItemStyle)
        __ctrl.CssClass = "grdHeader"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control9(ByVal __ctrl As PagerSettings)
        __ctrl.Mode = PagerButtons.NumericFirstLast
        __ctrl.FirstPageText = "First"
        __ctrl.NextPageText = "Next"
        __ctrl.PreviousPageText = "Prev."
        __ctrl.LastPageText = "Last"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control10(ByVal __ctrl As TableItemStyle)
        __ctrl.CssClass = "pgr"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control14() As ImageButton
        Dim ctrl As New ImageButton()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "imgEdit"
        ctrl.ToolTip = "Select"
        ctrl.ImageUrl = "img/Select.png"
        ctrl.Width = New Unit(12.0R, UnitType.Pixel)
        ctrl.Height = New Unit(12.0R, UnitType.Pixel)
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "border: none;")
        ctrl.CommandName = "SelectItem"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control14
        Return ctrl
    End Function

    Public Sub __DataBinding__control14(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As IDataItemContainer
        Dim target As ImageButton = CType(sender, ImageButton)
        container = CType(target.BindingContainer, IDataItemContainer)
        target.CommandArgument = Convert.ToString(DataBinder.Eval(container, "DataItem.PtNo"), CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control13(ByVal __ctrl As Control)
        Dim selectButton As ImageButton
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        selectButton = Me.__BuildControl__control14()
        parser.AddParsedSubObject(selectButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control15(ByVal __ctrl As TableItemStyle)
        __ctrl.Width = New Unit(12.0R, UnitType.Pixel)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control16(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Right
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control12() As TemplateField
        Dim field As New TemplateField()
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control13), Nothing)
        Me.__BuildControl__control15(field.HeaderStyle)
        Me.__BuildControl__control16(field.ItemStyle)
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control17() As BoundField
        Dim field As New BoundField()
        field.DataField = "PtNo"
        field.HeaderText = "Patient ID"
        field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control20() As Label
        Dim ctrl As New Label()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblPatientName"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control20
        Return ctrl
    End Function

    Public Sub __DataBinding__control20(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As IDataItemContainer
        Dim target As Label = CType(sender, Label)
        container = CType(target.BindingContainer, IDataItemContainer)
        target.Text = Convert.ToString(Me.Eval("PtFullName"), CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control19(ByVal __ctrl As Control)
        Dim nameLabel As Label
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                       " & vbCrLf & "                                                  "))
        nameLabel = Me.__BuildControl__control20()
        parser.AddParsedSubObject(nameLabel)
        parser.AddParsedSubObject(New LiteralControl("  " & vbCrLf & vbCrLf & "                                            "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control21(ByVal __ctrl As TableItemStyle)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control22(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Left
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control18() As TemplateField
        Dim field As New TemplateField()
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control19), Nothing)
        field.HeaderText = "Patient Name"
        field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
        Me.__BuildControl__control21(field.HeaderStyle)
        Me.__BuildControl__control22(field.ItemStyle)
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control25() As Image
        Dim ctrl As New Image()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Image1"
        ctrl.ImageUrl = "~/img/vip.png"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control25
        Return ctrl
    End Function

    Public Sub __DataBinding__control25(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As IDataItemContainer
        Dim target As Image = CType(sender, Image)
        container = CType(target.BindingContainer, IDataItemContainer)
        target.Visible = CType(Me.Eval("pttype") = "VI", Boolean)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control26() As Image
        Dim ctrl As New Image()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Image2"
        ctrl.ImageUrl = "~/img/vvip.png"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control26
        Return ctrl
    End Function

    Public Sub __DataBinding__control26(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As IDataItemContainer
        Dim target As Image = CType(sender, Image)
        container = CType(target.BindingContainer, IDataItemContainer)
        target.Visible = CType(Me.Eval("pttype") = "VV", Boolean)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control24(ByVal __ctrl As Control)
        Dim vipImage, vvipImage As Image
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        vipImage = Me.__BuildControl__control25()
        parser.AddParsedSubObject(vipImage)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                  "))
        vvipImage = Me.__BuildControl__control26()
        parser.AddParsedSubObject(vvipImage)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control27(ByVal __ctrl As TableItemStyle)
        __ctrl.Width = New Unit(12.0R, UnitType.Pixel)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control28(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Center
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control23() As TemplateField
        Dim field As New TemplateField()
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control24), Nothing)
        field.HeaderText = "Info"
        Me.__BuildControl__control27(field.HeaderStyle)
        Me.__BuildControl__control28(field.ItemStyle)
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control29() As BoundField
        Dim field As New BoundField()
        field.DataField = "PtGender"
        field.HeaderText = "Gender"
        field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control30() As BoundField
        Dim field As New BoundField()
        field.DataField = "PtMobile"
        field.HeaderText = "Mobile No"
        field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control31() As BoundField
        Dim field As New BoundField()
        field.DataField = "PtEmail"
        field.HeaderText = "Email"
        field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control32() As BoundField
        Dim field As New BoundField()
        field.DataField = "PtNationality"
        field.HeaderText = "Nationality"
        field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control11(ByVal __ctrl As DataControlFieldCollection)
        Dim selectField As TemplateField = Me.__BuildControl__control12()
        __ctrl.Add(selectField)
        Dim patientIdField As BoundField = Me.__BuildControl__control17()
        __ctrl.Add(patientIdField)
        Dim nameField As TemplateField = Me.__BuildControl__control18()
        __ctrl.Add(nameField)
        Dim infoField As TemplateField = Me.__BuildControl__control23()
        __ctrl.Add(infoField)
        Dim genderField As BoundField = Me.__BuildControl__control29()
        __ctrl.Add(genderField)
        Dim mobileField As BoundField = Me.__BuildControl__control30()
        __ctrl.Add(mobileField)
        Dim emailField As BoundField = Me.__BuildControl__control31()
        __ctrl.Add(emailField)
        Dim nationalityField As BoundField = Me.__BuildControl__control32()
        __ctrl.Add(nationalityField)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlgrdPatients() As GridView
        Dim ctrl As New GridView()
        Me.grdPatients = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "grdPatients"
        ctrl.CssClass = "grdDetails"
        ctrl.AutoGenerateColumns = False
        ctrl.BorderStyle = BorderStyle.None
        ctrl.CellSpacing = 1
        ctrl.AllowPaging = True
        ctrl.PageSize = 12
        Me.__BuildControl__control6(ctrl.AlternatingRowStyle)
        Me.__BuildControl__control7(ctrl.RowStyle)
        Me.__BuildControl__control8(ctrl.HeaderStyle)
        Me.__BuildControl__control9(ctrl.PagerSettings)
        Me.__BuildControl__control10(ctrl.PagerStyle)
        Me.__BuildControl__control11(ctrl.Columns)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control33(ByVal __ctrl As TableItemStyle)
        __ctrl.CssClass = "grdAltItemStyle DocRow"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control34(ByVal __ctrl As TableItemStyle)
        __ctrl.CssClass = "grdItemStyle DocRow"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control35(ByVal __ctrl As TableItemStyle)
        __ctrl.CssClass = "grdHeader"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control36(ByVal __ctrl As PagerSettings)
        __ctrl.Mode = PagerButtons.NumericFirstLast
        __ctrl.FirstPageText = "First"
        __ctrl.NextPageText = "Next"
        __ctrl.PreviousPageText = "Prev."
        __ctrl.LastPageText = "Last"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control37(ByVal __ctrl As TableItemStyle)
        __ctrl.CssClass = "pgr"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control41() As ImageButton
        Dim ctrl As New ImageButton()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "imgEdit"
        ctrl.ToolTip = "Select"
        ctrl.ImageUrl = "img/Select.png"
        ctrl.Width = New Unit(12.0R, UnitType.Pixel)
        ctrl.Height = New Unit(12.0R, UnitType.Pixel)
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "border: none;")
        ctrl.CommandName = "SelectItems"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control40(ByVal __ctrl As Control)
        Dim selectButton As ImageButton
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        selectButton = Me.__BuildControl__control41()
        parser.AddParsedSubObject(selectButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control42(ByVal __ctrl As TableItemStyle)
        __ctrl.Width = New Unit(12.0R, UnitType.Pixel)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control43(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Right
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control39() As TemplateField
        Dim field As New TemplateField()
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control40), Nothing)
        field.HeaderText = "Select"
        Me.__BuildControl__control42(field.HeaderStyle)
        Me.__BuildControl__control43(field.ItemStyle)
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control44() As BoundField
        Dim field As New BoundField()
        field.DataField = "ApBk_PtNo"
        field.HeaderText = "Patient ID"
        field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control47() As Label
        Dim ctrl As New Label()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblPatientName"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control47
        Return ctrl
    End Function

    Public Sub __DataBinding__control47(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As IDataItemContainer
        Dim target As Label = CType(sender, Label)
        container = CType(target.BindingContainer, IDataItemContainer)
        target.Text = Convert.ToString(Me.Eval("ApBk_PtName"), CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control46(ByVal __ctrl As Control)
        Dim nameLabel As Label
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        " & vbCrLf & "                                                  "))
        nameLabel = Me.__BuildControl__control47()
        parser.AddParsedSubObject(nameLabel)
        parser.AddParsedSubObject(New LiteralControl("  " & vbCrLf & vbCrLf & "                                            "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control48(ByVal __ctrl As TableItemStyle)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control49(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Left
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control45() As TemplateField
        Dim field As New TemplateField()
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control46), Nothing)
        field.HeaderText = "Patient Name"
        field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
        Me.__BuildControl__control48(field.HeaderStyle)
        Me.__BuildControl__control49(field.ItemStyle)
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control50() As BoundField
        Dim field As New BoundField()
        field.DataField = "ApBk_PtMobile"
        field.HeaderText = "Mobile No"
        field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control51() As BoundField
        Dim field As New BoundField()
        field.DataField = "ApBk_PtEmail"
        field.HeaderText = "Email"
        field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control38(ByVal __ctrl As DataControlFieldCollection)
        Dim selectField As TemplateField = Me.__BuildControl__control39()
        __ctrl.Add(selectField)
        Dim patientIdField As BoundField = Me.__BuildControl__control44()
        __ctrl.Add(patientIdField)
        Dim nameField As TemplateField = Me.__BuildControl__control45()
        __ctrl.Add(nameField)
        Dim mobileField As BoundField = Me.__BuildControl__control50()
        __ctrl.Add(mobileField)
        Dim emailField As BoundField = Me.__BuildControl__control51()
        __ctrl.Add(emailField)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlgrdAppointments() As GridView
        Dim ctrl As New GridView()
        Me.grdAppointments = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "grdAppointments"
        ctrl.CssClass = "grdDetails"
        ctrl.AutoGenerateColumns = False
        ctrl.BorderStyle = BorderStyle.None
        ctrl.CellSpacing = 1
        ctrl.CellPadding = 4
        ctrl.AllowPaging = True
        ctrl.PageSize = 12
        Me.__BuildControl__control33(ctrl.AlternatingRowStyle)
        Me.__BuildControl__control34(ctrl.RowStyle)
        Me.__BuildControl__control35(ctrl.HeaderStyle)
        Me.__BuildControl__control36(ctrl.PagerSettings)
        Me.__BuildControl__control37(ctrl.PagerStyle)
        Me.__BuildControl__control38(ctrl.Columns)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlSearchListDiv() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        Me.SearchListDiv = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "SearchListDiv"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;margin-top: 18px;")
        Dim patientsGrid, appointmentsGrid As GridView
        Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                            <div id=""divPatientGrid"" style=""overflow: auto; width: 100%; height: 423px; padding: 0px"">" & vbCrLf & "                                "))
        patientsGrid = Me.__BuildControlgrdPatients()
        parser.AddParsedSubObject(patientsGrid)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                                "))
        appointmentsGrid = Me.__BuildControlgrdAppointments()
        parser.AddParsedSubObject(appointmentsGrid)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                            </div>" & vbCrLf & "                        "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblPatientID() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("h1")
        Me.lblPatientID = ctrl
        ctrl.ID = "lblPatientID"
        ctrl.Visible = False
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "AppStatus")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "padding-left: 15px; font-size: 14px;")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblMobile() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("h2")
        Me.lblMobile = ctrl
        ctrl.ID = "lblMobile"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "SmallValues")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblEmail() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("h2")
        Me.lblEmail = ctrl
        ctrl.ID = "lblEmail"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "SmallValues")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblAddress() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("h2")
        Me.lblAddress = ctrl
        ctrl.ID = "lblAddress"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "SmallValues")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtPatientId() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        Me.txtPatientId = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "txtPatientId"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtArrived() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        Me.txtArrived = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "txtArrived"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlAppContentDiv() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        Me.AppContentDiv = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "AppContentDiv"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "padding: 5px; display: none;width: 100%; box-sizing: border-box;")
        Dim patientIdLabel, mobileLabel, emailLabel, addressLabel As HtmlGenericControl
        Dim patientIdField, arrivedField As HtmlInputHidden
        Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <p>&nbsp;</p>" & vbCrLf & "                            "))
        patientIdLabel = Me.__BuildControllblPatientID()
        parser.AddParsedSubObject(patientIdLabel)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 533, True))
        mobileLabel = Me.__BuildControllblMobile()
        parser.AddParsedSubObject(mobileLabel)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(533, 335, True))
        emailLabel = Me.__BuildControllblEmail()
        parser.AddParsedSubObject(emailLabel)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(868, 695, True))
        addressLabel = Me.__BuildControllblAddress()
        parser.AddParsedSubObject(addressLabel)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1563, 759, True))
        patientIdField = Me.__BuildControltxtPatientId()
        parser.AddParsedSubObject(patientIdField)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        arrivedField = Me.__BuildControltxtArrived()
        parser.AddParsedSubObject(arrivedField)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                                        " & vbCrLf & "                                    </td>" & vbCrLf & "                                </tr>" & vbCrLf & "                            </table>" & vbCrLf & "                        "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldivStat() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        Me.divStat = ctrl
        ctrl.ID = "divStat"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "text-align: center; margin-left: 10px; font-size: 14px;")
        ctrl.Visible = False
        Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl("No appointments found !"))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control52(ByVal __ctrl As TableItemStyle)
        __ctrl.CssClass = "grdAltItemStyle DocRow"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control53(ByVal __ctrl As TableItemStyle)
        __ctrl.CssClass = "grdItemStyle DocRow"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control54(ByVal __ctrl As TableItemStyle)
        __ctrl.CssClass = "grdHeader"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control55(ByVal __ctrl As PagerSettings)
        __ctrl.Mode = PagerButtons.NumericFirstLast
        __ctrl.FirstPageText = "First"
        __ctrl.NextPageText = "Next"
        __ctrl.PreviousPageText = "Prev."
        __ctrl.LastPageText = "Last"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control56(ByVal __ctrl As TableItemStyle)
        __ctrl.CssClass = "pgr"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control58() As BoundField
        Dim field As New BoundField()
        field.DataField = "Ptd_datetime"
        field.HeaderText = "Appointment Date"
        field.DataFormatString = "{0:dd/MM/yyyy hh:mm:ss tt}"
        field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control59() As BoundField
        Dim field As New BoundField()
        field.DataField = "Token"
        field.HeaderText = "Token"
        field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control60() As BoundField
        Dim field As New BoundField()
        field.DataField = "SERIALNO"
        field.HeaderText = "SERIALNO"
        field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control61() As BoundField
        Dim field As New BoundField()
        field.DataField = "MHC_DESC"
        field.HeaderText = "Clinic"
        field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control62() As BoundField
        Dim field As New BoundField()
        field.DataField = "DOC_NAME"
        field.HeaderText = "Doctor Name"
        field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control63() As BoundField
        Dim field As New BoundField()
        field.DataField = "Status"
        field.HeaderText = "Current Status"
        field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control64() As BoundField
        Dim field As New BoundField()
        field.DataField = "ptc_remarks"
        field.HeaderText = "Remarks"
        field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control65() As BoundField
        Dim field As New BoundField()
        field.DataField = "val"
        field.HeaderText = "ReturnValue"
        field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
        field.Visible = False
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control68() As Image
        Dim ctrl As New Image()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "imgPrint"
        ctrl.CssClass = "divPrint"
        ctrl.ImageUrl = "~/img/print.png"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control68
        Return ctrl
    End Function

    Public Sub __DataBinding__control68(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As IDataItemContainer
        Dim target As Image = CType(sender, Image)
        container = CType(target.BindingContainer, IDataItemContainer)
        CType(target, IAttributeAccessor).SetAttribute("data-doc", Convert.ToString(Me.Eval("do_code").ToString(), CultureInfo.CurrentCulture))
        CType(target, IAttributeAccessor).SetAttribute("data-date", Convert.ToString(Me.Eval("Ptd_datetime").ToString(), CultureInfo.CurrentCulture))
        CType(target, IAttributeAccessor).SetAttribute("data-sch", Convert.ToString(Me.Eval("Ptd_datetime").ToString(), CultureInfo.CurrentCulture))
        CType(target, IAttributeAccessor).SetAttribute("data-app", Convert.ToString(Me.Eval("bk_slno").ToString(), CultureInfo.CurrentCulture))
        CType(target, IAttributeAccessor).SetAttribute("data-Lh", Convert.ToString(Me.Eval("LH_CODE").ToString(), CultureInfo.CurrentCulture))
        CType(target, IAttributeAccessor).SetAttribute("data-token", Convert.ToString(Me.Eval("TOKEN").ToString(), CultureInfo.CurrentCulture))
        CType(target, IAttributeAccessor).SetAttribute("data-opdcode", Convert.ToString(Me.Eval("SESSIONCODE").ToString(), CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control67(ByVal __ctrl As Control)
        Dim printImage As Image
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        printImage = Me.__BuildControl__control68()
        parser.AddParsedSubObject(printImage)
        parser.AddParsedSubObject(New LiteralControl("                                                  " & vbCrLf & "                                            "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control69(ByVal __ctrl As TableItemStyle)
        __ctrl.Width = New Unit(12.0R, UnitType.Pixel)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control70(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Center
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control66() As TemplateField
        Dim field As New TemplateField()
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control67), Nothing)
        field.HeaderText = "Print"
        Me.__BuildControl__control69(field.HeaderStyle)
        Me.__BuildControl__control70(field.ItemStyle)
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control57(ByVal __ctrl As DataControlFieldCollection)
        Dim dateField As BoundField = Me.__BuildControl__control58()
        __ctrl.Add(dateField)
        Dim tokenField As BoundField = Me.__BuildControl__control59()
        __ctrl.Add(tokenField)
        Dim serialField As BoundField = Me.__BuildControl__control60()
        __ctrl.Add(serialField)
        Dim clinicField As BoundField = Me.__BuildControl__control61()
        __ctrl.Add(clinicField)
        Dim doctorField As BoundField = Me.__BuildControl__control62()
        __ctrl.Add(doctorField)
        Dim statusField As BoundField = Me.__BuildControl__control63()
        __ctrl.Add(statusField)
        Dim remarksField As BoundField = Me.__BuildControl__control64()
        __ctrl.Add(remarksField)
        Dim returnValueField As BoundField = Me.__BuildControl__control65()
        __ctrl.Add(returnValueField)
        Dim printField As TemplateField = Me.__BuildControl__control66()
        __ctrl.Add(printField)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlAppHistoryGrid() As GridView
        Dim ctrl As New GridView()
        Me.AppHistoryGrid = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "AppHistoryGrid"
        ctrl.CssClass = "grdDetails"
        ctrl.AutoGenerateColumns = False
        ctrl.BorderStyle = BorderStyle.None
        ctrl.CellSpacing = 1
        ctrl.AllowPaging = False
        ctrl.PageSize = 12
        Me.__BuildControl__control52(ctrl.AlternatingRowStyle)
        Me.__BuildControl__control53(ctrl.RowStyle)
        Me.__BuildControl__control54(ctrl.HeaderStyle)
        Me.__BuildControl__control55(ctrl.PagerSettings)
        Me.__BuildControl__control56(ctrl.PagerStyle)
        Me.__BuildControl__control57(ctrl.Columns)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlAppHistoryDiv() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        Me.AppHistoryDiv = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "AppHistoryDiv"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-top:1%;   width: 100%; padding: 5px;height: calc(100vh - 205px);box-sizing:border-box;")
        ctrl.Visible = False
        Dim statusDiv As HtmlGenericControl
        Dim historyGrid As GridView
        Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2322, 381, True))
        statusDiv = Me.__BuildControldivStat()
        parser.AddParsedSubObject(statusDiv)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                                "))
        historyGrid = Me.__BuildControlAppHistoryGrid()
        parser.AddParsedSubObject(historyGrid)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </div>" & vbCrLf & "                        "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control5(ByVal __ctrl As Control)
        Dim searchListPanel, contentPanel, historyPanel As HtmlGenericControl
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        searchListPanel = Me.__BuildControlSearchListDiv()
        parser.AddParsedSubObject(searchListPanel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        contentPanel = Me.__BuildControlAppContentDiv()
        parser.AddParsedSubObject(contentPanel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        " & vbCrLf & "                        "))
        historyPanel = Me.__BuildControlAppHistoryDiv()
        parser.AddParsedSubObject(historyPanel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                        " & vbCrLf & "                    "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control72() As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        trigger.ControlID = "btnSearch"
        trigger.EventName = "ServerClick"
        Return trigger
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control73() As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        trigger.ControlID = "btnClear"
        trigger.EventName = "ServerClick"
        Return trigger
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control71(ByVal __ctrl As UpdatePanelTriggerCollection)
        Dim searchTrigger As AsyncPostBackTrigger = Me.__BuildControl__control72()
        __ctrl.Add(searchTrigger)
        Dim clearTrigger As AsyncPostBackTrigger = Me.__BuildControl__control73()
        __ctrl.Add(clearTrigger)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlUpdatePanel2() As UpdatePanel
        Dim ctrl As New UpdatePanel()
        Me.UpdatePanel2 = ctrl
        ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control5))
        ctrl.ID = "UpdatePanel2"
        Me.__BuildControl__control71(ctrl.Triggers)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlAppSearchs() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        Me.AppSearchs = ctrl
        ctrl.ID = "AppSearchs"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "height:14%; width: 100%; color: Black;  padding: 6px;background-color: rgb(240, 240, 240);box-sizing:border-box;")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "LGBorder")
        Dim searchPanel As HtmlGenericControl
        Dim resultsPanel As UpdatePanel
        Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                      " & vbCrLf & "                "))
        searchPanel = Me.__BuildControl__control3()
        parser.AddParsedSubObject(searchPanel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "            " & vbCrLf & vbCrLf & "                <div id=""divMessage"" class=""divNormalMessage"" style=""display:none; width: 42% !important;float: left;margin-left: 28%;height: 3%;margin-top: 8%;""></div>" & vbCrLf & vbCrLf & "                "))
        resultsPanel = Me.__BuildControlUpdatePanel2()
        parser.AddParsedSubObject(resultsPanel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "            "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblAppDate() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("h1")
        Me.lblAppDate = ctrl
        ctrl.ID = "lblAppDate"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlNewAppointment() As HtmlForm
        Dim ctrl As New HtmlForm()
        Me.NewAppointment = ctrl
        ctrl.ID = "NewAppointment"
        ctrl.Name = "NewAppointment"
        Dim scriptManager As ScriptManager
        Dim loadMessage As UpdateProgress
        Dim searchArea, appointmentDateLabel As HtmlGenericControl
        Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        scriptManager = Me.__BuildControlScriptManager2()
        parser.AddParsedSubObject(scriptManager)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        loadMessage = Me.__BuildControldivLoadMessage()
        parser.AddParsedSubObject(loadMessage)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "          " & vbCrLf & "          " & vbCrLf & "             <div id=""SummaryDiv"" style="" height: calc(100vh - 10px); width: 100%; padding: 3px; margin-top: -1px;box-sizing: border-box;"" >" & vbCrLf & "                  "))
        searchArea = Me.__BuildControlAppSearchs()
        parser.AddParsedSubObject(searchArea)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        appointmentDateLabel = Me.__BuildControllblAppDate()
        parser.AddParsedSubObject(appointmentDateLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</div>" & vbCrLf & "        <div id=""AppointmentDiv1"" style=""display: none"">" & vbCrLf & "            <iframe id=""AppointmentDiv"" style=""width: 700px; height: 600px; border: 0px; display: none"">" & vbCrLf & "            </iframe>" & vbCrLf & "        </div>" & vbCrLf & "        "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As searchappointment_aspx)
        Me.InitializeCulture()
        Dim form As HtmlForm
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2703, 14478, False))
        form = Me.__BuildControlNewAppointment()
        parser.AddParsedSubObject(form)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    </div>" & vbCrLf & "    <div id=""divPageLoad""></div>" & vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(__stringResource, 0)
        Me.__BuildControlTree(Me)
        Me.AddWrappedFileDependencies(__fileDependencies)
        Me.Request.ValidateInput()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        Return -1002064461
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
