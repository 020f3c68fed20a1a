Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    Public Class op_refundsearch_aspx
        Inherits Global.OP_RefundSearch

        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object
        Private Shared __fileDependencies As Object

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            Me.AppRelativeVirtualPath = "~/OP/RefundSearch.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                Dim dependencies(1) As String
                dependencies(0) = "~/OP/RefundSearch.aspx"
                dependencies(1) = "~/OP/RefundSearch.aspx.vb"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
            Get
                Return False
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlScriptManger1() As ScriptManager
            Dim manager As New ScriptManager()
            ScriptManger1 = manager
            manager.ID = "ScriptManger1"
            Return manager
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhidHeight() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidHeight = hidden
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidHeight"
            Return hidden
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control2(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div class=""divLoadStatus"" style=""top: -35px;"">" & vbCrLf & "                    Processing.. Please Wait...</div>" & vbCrLf & "            "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlUpdateProgess1() As UpdateProgress
            Dim progress As New UpdateProgress()
            UpdateProgess1 = progress
            progress.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control2))
            progress.ID = "UpdateProgess1"
            Return progress
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtPatientID() As HtmlInputText
            Dim input As New HtmlInputText()
            txtPatientID = input
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            CType(input, IAttributeAccessor).SetAttribute("class", "input_single ")
            input.Name = "txtPatientID"
            input.ID = "txtPatientID"
            CType(input, IAttributeAccessor).SetAttribute("autofocus", "")
            input.Value = ""
            CType(input, IAttributeAccessor).SetAttribute("placeholder", "Patient ID")
            input.MaxLength = 10
            Return input
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtPatientName() As HtmlInputText
            Dim input As New HtmlInputText()
            txtPatientName = input
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            CType(input, IAttributeAccessor).SetAttribute("class", "input_single")
            input.Name = "txtPatientName"
            input.ID = "txtPatientName"
            input.Value = ""
            CType(input, IAttributeAccessor).SetAttribute("placeholder", "3 characters are needed")
            input.MaxLength = 100
            Return input
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtRefund() As HtmlInputText
            Dim input As New HtmlInputText()
            txtRefund = input
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            CType(input, IAttributeAccessor).SetAttribute("class", "input_single")
            CType(input, IAttributeAccessor).SetAttribute("onkeypress", "return numOnly(event)")
            input.Name = "txtRefund"
            input.ID = "txtRefund"
            CType(input, IAttributeAccessor).SetAttribute("placeholder", "Refund #")
            input.Value = ""
            input.MaxLength = 6
            Return input
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtRefdate() As HtmlInputText
            Dim input As New HtmlInputText()
            txtRefdate = input
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            CType(input, IAttributeAccessor).SetAttribute("class", "input_single")
            input.Name = "txtRefdate"
            input.ID = "txtRefdate"
            input.Value = ""
            CType(input, IAttributeAccessor).SetAttribute("placeholder", "Refund Date")
            input.MaxLength = 10
            Return input
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtAdvno() As HtmlInputText
            Dim input As New HtmlInputText()
            txtAdvno = input
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            CType(input, IAttributeAccessor).SetAttribute("class", "input_single")
            input.Name = "txtAdvno"
            input.ID = "txtAdvno"
            input.Value = ""
            CType(input, IAttributeAccessor).SetAttribute("placeholder", "Advance #")
            input.MaxLength = 6
            CType(input, IAttributeAccessor).SetAttribute("onkeypress", "return numOnly(event)")
            Return input
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnpage() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hdnpage = hidden
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdnpage"
            Return hidden
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbtnPatientSearch() As Button
            Dim searchButton As New Button()
            btnPatientSearch = searchButton
            searchButton.ApplyStyleSheetSkin(Me)
            searchButton.ID = "btnPatientSearch"
            searchButton.CssClass = "NewButton"
            searchButton.Text = "Search[Alt+R]"
            searchButton.UseSubmitBehavior = True
            searchButton.ToolTip = "Search Refund"
            CType(searchButton, IAttributeAccessor).SetAttribute("Style", "height: 30px; min-width: 100px; ")
            Return searchButton
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbtnClear() As HtmlButton
            Dim clearButton As New HtmlButton()
            btnClear = clearButton
            clearButton.ID = "btnClear"
            CType(clearButton, IAttributeAccessor).SetAttribute("type", "button")
            CType(clearButton, IAttributeAccessor).SetAttribute("accesskey", "C")
            CType(clearButton, IAttributeAccessor).SetAttribute("title", "Clear")
            CType(clearButton, IAttributeAccessor).SetAttribute("class", "NewButton")
            CType(clearButton, IAttributeAccessor).SetAttribute("style", "height: 30px; min-width: 100px;margin-left: 1%;")
            Dim parser As IParserAccessor = clearButton
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        Clear [Alt+C]"))
            Return clearButton
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlPatientSearch() As HtmlGenericControl
            Dim searchDiv As New HtmlGenericControl("div")
            PatientSearch = searchDiv
            searchDiv.TemplateControl = Me
            searchDiv.ID = "PatientSearch"
            CType(searchDiv, IAttributeAccessor).SetAttribute("style", "box-sizing:border-box;width:100%;")
            Dim patientIdText, patientNameText, refundText, refundDateText, advanceText As HtmlInputText
            Dim pageHidden As HtmlInputHidden
            Dim searchButton As Button
            Dim clearButton As HtmlButton
            Dim parser As IParserAccessor = searchDiv
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2400, 33, True))
            patientIdText = __BuildControltxtPatientID()
            parser.AddParsedSubObject(patientIdText)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2571, 49, True))
            patientNameText = __BuildControltxtPatientName()
            parser.AddParsedSubObject(patientNameText)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2760, 45, True))
            refundText = __BuildControltxtRefund()
            parser.AddParsedSubObject(refundText)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2958, 48, True))
            refundDateText = __BuildControltxtRefdate()
            parser.AddParsedSubObject(refundDateText)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3129, 46, True))
            advanceText = __BuildControltxtAdvno()
            parser.AddParsedSubObject(advanceText)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3328, 37, True))
            pageHidden = __BuildControlhdnpage()
            parser.AddParsedSubObject(pageHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            searchButton = __BuildControlbtnPatientSearch()
            parser.AddParsedSubObject(searchButton)
            parser.AddParsedSubObject(New LiteralControl("                                    " & vbCrLf & "                                    "))
            clearButton = __BuildControlbtnClear()
            parser.AddParsedSubObject(clearButton)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3951, 14, True))
            Return searchDiv
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control4(ByVal __ctrl As TableItemStyle)
            __ctrl.Height = New Unit(22.0R, UnitType.Pixel)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control5(ByVal __ctrl As TableItemStyle)
            __ctrl.Height = New Unit(22.0R, UnitType.Pixel)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control6(ByVal __ctrl As PagerSettings)
            __ctrl.Mode = PagerButtons.NumericFirstLast
            __ctrl.FirstPageText = "First"
            __ctrl.NextPageText = "Next"
            __ctrl.PreviousPageText = "Prev."
            __ctrl.LastPageText = "Last"
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control7(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "pgr"
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control11() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                                    ")
            literal.SetStaticString(1, vbCrLf & "                                ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control11
            Return literal
        End Function

        Public Sub __DataBind__control11(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As IDataItemContainer
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            container = CType(target.BindingContainer, IDataItemContainer)
            target.SetDataBoundString(0, Convert.ToString(grdPatients.PageIndex * grdPatients.PageSize + CType(container, GridViewRow).RowIndex + 1, CultureInfo.CurrentCulture))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control10(ByVal __ctrl As Control)
            Dim literal As DataBoundLiteralControl = __BuildControl__control11()
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(literal)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control9() As TemplateField
            Dim field As New TemplateField()
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control10), Nothing)
            field.HeaderText = "Sl#"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            field.HeaderStyle.Width = New Unit(3.0R, UnitType.Percentage)
            Return field
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control12() As BoundField
            Dim field As New BoundField()
            field.DataField = "RFD_DATE"
            field.HeaderText = "Refund Date"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            field.HeaderStyle.Width = New Unit(15.0R, UnitType.Percentage)
            Return field
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control13() As BoundField
            Dim field As New BoundField()
            field.DataField = "rf_no"
            field.HeaderText = "Refund#"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            Return field
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control14() As BoundField
            Dim field As New BoundField()
            field.DataField = "AR_NO"
            field.HeaderStyle.Width = New Unit(10.0R, UnitType.Percentage)
            field.HeaderText = "Advance#"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            Return field
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control15() As BoundField
            Dim field As New BoundField()
            field.DataField = "PT_NO"
            field.HeaderStyle.Width = New Unit(10.0R, UnitType.Percentage)
            field.HeaderText = "Patient ID"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            Return field
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control18() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                                 <input id=""rfslno"" type=""hidden""  data-rfslno='")
            literal.SetStaticString(1, "' class =""noclass"" />" & vbCrLf & "                                    ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control18
            Return literal
        End Function

        Public Sub __DataBind__control18(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            target.SetDataBoundString(0, Convert.ToString(Me.Eval("RFC_SLNO"), CultureInfo.CurrentCulture))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control19() As Label
            Dim nameLabel As New Label()
            nameLabel.TemplateControl = Me
            nameLabel.ApplyStyleSheetSkin(Me)
            nameLabel.ID = "PTC_PTNAME"
            nameLabel.CssClass = "spnPatientName"
            AddHandler nameLabel.DataBinding, AddressOf __DataBinding__control19
            Return nameLabel
        End Function

        Public Sub __DataBinding__control19(ByVal sender As Object, ByVal e As EventArgs)
            Dim nameLabel As Label = CType(sender, Label)
            nameLabel.Text = System.Web.HttpUtility.HtmlEncode(Me.Eval("SAC_ALIAS").ToString().Replace(".", "") & ". " & Me.Eval("PTC_PTNAME"))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control17(ByVal __ctrl As Control)
            Dim literal As DataBoundLiteralControl = __BuildControl__control18()
            Dim nameLabel As Label
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(literal)
            nameLabel = __BuildControl__control19()
            parser.AddParsedSubObject(nameLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control20(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control21(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
            __ctrl.CssClass = "PInfoTd"
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control16() As TemplateField
            Dim field As New TemplateField()
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control17), Nothing)
            field.HeaderText = "Patient Name"
            field.HeaderStyle.Width = New Unit(40.0R, UnitType.Percentage)
            __BuildControl__control20(field.HeaderStyle)
            __BuildControl__control21(field.ItemStyle)
            Return field
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control22() As BoundField
            Dim field As New BoundField()
            field.DataField = "RFN_AMT"
            field.HeaderText = "Refund Amount"
            field.HeaderStyle.Width = New Unit(15.0R, UnitType.Percentage)
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            field.HeaderStyle.CssClass = "Amount"
            field.ItemStyle.CssClass = "Amount"
            field.ItemStyle.HorizontalAlign = HorizontalAlign.Right
            Return field
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control23() As BoundField
            Dim field As New BoundField()
            field.DataField = "ARN_AMOUNT"
            field.HeaderText = "Advance Amount"
            field.HeaderStyle.Width = New Unit(15.0R, UnitType.Percentage)
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            field.HeaderStyle.CssClass = "Amount"
            field.ItemStyle.CssClass = "Amount"
            field.ItemStyle.HorizontalAlign = HorizontalAlign.Right
            Return field
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control26() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            literal.SetStaticString(1, "                                                     " & vbCrLf & "                                         ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control26
            Return literal
        End Function

        Public Sub __DataBind__control26(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As IDataItemContainer
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            container = CType(target.BindingContainer, IDataItemContainer)
            Dim dataItem As Object = container.DataItem
            target.SetDataBoundString(0, Convert.ToString(IIf(dataItem("rfc_cancel") = "Y", "<span id='lbCan' class='Legend Priority' style='float:center;background-color:gold;color:Black;'><b>Cancelled</b></span>", ""), CultureInfo.CurrentCulture))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control25(ByVal __ctrl As Control)
            Dim literal As DataBoundLiteralControl = __BuildControl__control26()
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(literal)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control27(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control28(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
            __ctrl.CssClass = "PInfoTd"
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control24() As TemplateField
            Dim field As New TemplateField()
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control25), Nothing)
            field.HeaderText = "Status"
            field.HeaderStyle.Width = New Unit(10.0R, UnitType.Percentage)
            __BuildControl__control27(field.HeaderStyle)
            __BuildControl__control28(field.ItemStyle)
            Return field
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control8(ByVal __ctrl As DataControlFieldCollection)
            Dim serialField As TemplateField = __BuildControl__control9()
            __ctrl.Add(serialField)
            Dim refundDateField As BoundField = __BuildControl__control12()
            __ctrl.Add(refundDateField)
            Dim refundNoField As BoundField = __BuildControl__control13()
            __ctrl.Add(refundNoField)
            Dim advanceNoField As BoundField = __BuildControl__control14()
            __ctrl.Add(advanceNoField)
            Dim patientIdField As BoundField = __BuildControl__control15()
            __ctrl.Add(patientIdField)
            Dim patientNameField As TemplateField = __BuildControl__control16()
            __ctrl.Add(patientNameField)
            Dim refundAmountField As BoundField = __BuildControl__control22()
            __ctrl.Add(refundAmountField)
            Dim advanceAmountField As BoundField = __BuildControl__control23()
            __ctrl.Add(advanceAmountField)
            Dim statusField As TemplateField = __BuildControl__control24()
            __ctrl.Add(statusField)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlgrdPatients() As GridView
            Dim grid As New GridView()
            grdPatients = grid
            grid.ApplyStyleSheetSkin(Me)
            grid.ID = "grdPatients"
            grid.CssClass = "CommonTable dataTable grdPatient"
            grid.BorderStyle = BorderStyle.None
            grid.CellSpacing = 0
            grid.CellPadding = 0
            grid.AllowPaging = True
            grid.AutoGenerateColumns = False
            grid.PageSize = 10
            grid.GridLines = GridLines.None
            grid.Width = New Unit(100.0R, UnitType.Percentage)
            CType(grid, IAttributeAccessor).SetAttribute("style", "margin-top: 0px;")
            __BuildControl__control4(grid.RowStyle)
            __BuildControl__control5(grid.AlternatingRowStyle)
            __BuildControl__control6(grid.PagerSettings)
            __BuildControl__control7(grid.PagerStyle)
            __BuildControl__control8(grid.Columns)
            Return grid
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlSearchListDiv() As HtmlGenericControl
            Dim listDiv As New HtmlGenericControl("div")
            SearchListDiv = listDiv
            listDiv.TemplateControl = Me
            listDiv.ID = "SearchListDiv"
            CType(listDiv, IAttributeAccessor).SetAttribute("style", "margin-top: 3px; height: 90%; " & vbCrLf & "                    overflow: auto;box-sizing:border-box;width:100%;padding:0px; ")
            CType(listDiv, IAttributeAccessor).SetAttribute("class", "LGBorder")
            Dim grid As GridView
            Dim parser As IParserAccessor = listDiv
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                 " & vbCrLf & "                    "))
            grid = __BuildControlgrdPatients()
            parser.AddParsedSubObject(grid)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                     " & vbCrLf & "                "))
            Return listDiv
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control3(ByVal __ctrl As Control)
            Dim searchDiv, listDiv As HtmlGenericControl
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                "))
            searchDiv = __BuildControlPatientSearch()
            parser.AddParsedSubObject(searchDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "             " & vbCrLf & "                <!--End of Search Div-->" & vbCrLf & "                " & vbCrLf & "                "))
            listDiv = __BuildControlSearchListDiv()
            parser.AddParsedSubObject(listDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "              " & vbCrLf & "                " & vbCrLf & "            "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control30() As AsyncPostBackTrigger
            Dim trigger As New AsyncPostBackTrigger()
            trigger.ControlID = "btnPatientSearch"
            trigger.EventName = "Click"
            Return trigger
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control31() As AsyncPostBackTrigger
            Dim trigger As New AsyncPostBackTrigger()
            trigger.ControlID = "btnClear"
            trigger.EventName = "ServerClick"
            Return trigger
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control29(ByVal __ctrl As UpdatePanelTriggerCollection)
            Dim searchTrigger As AsyncPostBackTrigger = __BuildControl__control30()
            __ctrl.Add(searchTrigger)
            Dim clearTrigger As AsyncPostBackTrigger = __BuildControl__control31()
            __ctrl.Add(clearTrigger)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlUpdatePanel1() As UpdatePanel
            Dim panel As New UpdatePanel()
            UpdatePanel1 = panel
            panel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control3))
            panel.ID = "UpdatePanel1"
            panel.UpdateMode = UpdatePanelUpdateMode.Conditional
            __BuildControl__control29(panel.Triggers)
            Return panel
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlfrmPatientSearch() As HtmlForm
            Dim searchForm As New HtmlForm()
            frmPatientSearch = searchForm
            searchForm.ID = "frmPatientSearch"
            Dim manager As ScriptManager
            Dim hidden As HtmlInputHidden
            Dim progress As UpdateProgress
            Dim panel As UpdatePanel
            Dim parser As IParserAccessor = searchForm
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            manager = __BuildControlScriptManger1()
            parser.AddParsedSubObject(manager)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "   " & vbCrLf & "                <div id=""SummaryDiv"" style=""height: 500px; width: 100%; padding: 3px;margin-top: 35px;box-sizing:border-box;"">" & vbCrLf & "                    "))
            hidden = __BuildControlhidHeight()
            parser.AddParsedSubObject(hidden)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1890, 22, True))
            progress = __BuildControlUpdateProgess1()
            parser.AddParsedSubObject(progress)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "        "))
            panel = __BuildControlUpdatePanel1()
            parser.AddParsedSubObject(panel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        " & vbCrLf & "    </div>" & vbCrLf & "   " & vbCrLf & "    "))
            Return searchForm
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As op_refundsearch_aspx)
            Me.InitializeCulture()
            Dim searchForm As HtmlForm = __BuildControlfrmPatientSearch()
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(searchForm)
            __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf __Render__control1))
        End Sub

        Private Sub __Render__control1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
            Me.WriteUTF8ResourceString(__w, 108, 1004, True)
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("Module")))
            __w.Write("');" & vbCrLf & "                   " & vbCrLf & "                }" & vbCrLf & vbCrLf & "            });" & vbCrLf & vbCrLf & vbCrLf & vbCrLf & "            $('body').on('click', '#btnDialogClose,#btnclose', '', function () {" & vbCrLf & "                window.parent.$(""#CallingPageDiv"").attr('src', ""../OP/AdvanceRefund.aspx?Module="" + '")
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("Module")))
            Me.WriteUTF8ResourceString(__w, 1472, 87, True)
            parameterContainer.Controls(0).RenderControl(__w)
            __w.Write(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            __BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
            Me.Request.ValidateInput()
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return 180604053
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
