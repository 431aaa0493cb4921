Option Explicit On

Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP

    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class mrd_mrdpatientanalysisentry_aspx
        Inherits Global.MRD_MRDPatientAnalysisEntry

        Private Shared initialized As Boolean
        Private Shared stringResource As Object
        Private Shared wrappedFileDependencies As Object

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/MRD/MRDPatientAnalysisEntry.aspx"
            If Not initialized Then
                stringResource = Me.ReadStringResource()
                Dim dependencies(1) As String
                dependencies(0) = "~/MRD/MRDPatientAnalysisEntry.aspx"
                dependencies(1) = "~/MRD/MRDPatientAnalysisEntry.aspx.vb"
                wrappedFileDependencies = Me.GetWrappedFileDependencies(dependencies)
                initialized = True
            End If
            Me.Server.ScriptTimeout = 30000000
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildTitle() As HtmlTitle
            Dim title As New HtmlTitle()
            Return title
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildFaviconLink() As HtmlLink
            Dim link As New HtmlLink()
            Dim accessor As IAttributeAccessor = link
            accessor.SetAttribute("rel", "shortcut icon")
            link.Href = "../Img/favicon.ico"
            Return link
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildEmrStyleLink() As HtmlLink
            Dim link As New HtmlLink()
            Dim accessor As IAttributeAccessor = link
            link.Href = "../css/EMRStyle.css"
            accessor.SetAttribute("rel", "stylesheet")
            accessor.SetAttribute("type", "text/css")
            Return link
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildEmrPatientRecordLink() As HtmlLink
            Dim link As New HtmlLink()
            Dim accessor As IAttributeAccessor = link
            link.Href = "../css/EMRPatientRecord.css"
            accessor.SetAttribute("rel", "stylesheet")
            accessor.SetAttribute("type", "text/css")
            Return link
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildJQueryUiLink() As HtmlLink
            Dim link As New HtmlLink()
            Dim accessor As IAttributeAccessor = link
            link.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
            accessor.SetAttribute("rel", "stylesheet")
            Return link
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildBlueStyleLink() As HtmlLink
            Dim link As New HtmlLink()
            Dim accessor As IAttributeAccessor = link
            link.Href = "../CSS/bluestyle.css"
            accessor.SetAttribute("rel", "stylesheet")
            accessor.SetAttribute("type", "text/css")
            Return link
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildStyleFormsLink() As HtmlLink
            Dim link As New HtmlLink()
            Dim accessor As IAttributeAccessor = link
            link.Href = "../CSS/StyleForms.css"
            accessor.SetAttribute("type", "text/css")
            accessor.SetAttribute("rel", "stylesheet")
            Return link
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildClockStyleLink() As HtmlLink
            Dim link As New HtmlLink()
            Dim accessor As IAttributeAccessor = link
            link.Href = "../jqueryui/css/ClockStyle.css"
            accessor.SetAttribute("rel", "stylesheet")
            accessor.SetAttribute("type", "text/css")
            Return link
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildListBoxLink() As HtmlLink
            Dim link As New HtmlLink()
            Dim accessor As IAttributeAccessor = link
            link.Href = "../jqueryui/css/listbox.css"
            accessor.SetAttribute("rel", "stylesheet")
            Return link
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildDateTimePickerLink() As HtmlLink
            Dim link As New HtmlLink()
            Dim accessor As IAttributeAccessor = link
            link.Href = "../CSS/jquery.datetimepicker.css"
            accessor.SetAttribute("rel", "stylesheet")
            accessor.SetAttribute("type", "text/css")
            Return link
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildHead() As HtmlHead
            Dim head As New HtmlHead("head")
            Dim title As HtmlTitle = BuildTitle()
            Dim dateTimePickerLink, faviconLink, emrStyleLink, emrPatientRecordLink, jQueryUiLink, blueStyleLink, styleFormsLink, clockStyleLink, listBoxLink As HtmlLink
            Dim parser As IParserAccessor = head
            parser.AddParsedSubObject(title)
            faviconLink = BuildFaviconLink()
            parser.AddParsedSubObject(faviconLink)
            emrStyleLink = BuildEmrStyleLink()
            parser.AddParsedSubObject(emrStyleLink)
            emrPatientRecordLink = BuildEmrPatientRecordLink()
            parser.AddParsedSubObject(emrPatientRecordLink)
            jQueryUiLink = BuildJQueryUiLink()
            parser.AddParsedSubObject(jQueryUiLink)
            blueStyleLink = BuildBlueStyleLink()
            parser.AddParsedSubObject(blueStyleLink)
            styleFormsLink = BuildStyleFormsLink()
            parser.AddParsedSubObject(styleFormsLink)
            clockStyleLink = BuildClockStyleLink()
            parser.AddParsedSubObject(clockStyleLink)
            listBoxLink = BuildListBoxLink()
            parser.AddParsedSubObject(listBoxLink)
            dateTimePickerLink = BuildDateTimePickerLink()
            parser.AddParsedSubObject(dateTimePickerLink)
            head.SetRenderMethodDelegate(New RenderMethod(AddressOf RenderHead))
            Return head
        End Function

        Private Sub RenderHead(ByVal writer As HtmlTextWriter, ByVal parameterContainer As Control)
            parameterContainer.Controls(0).RenderControl(writer)
            parameterContainer.Controls(1).RenderControl(writer)
            parameterContainer.Controls(2).RenderControl(writer)
            parameterContainer.Controls(3).RenderControl(writer)
            writer.Write(vbCrLf & "    <script type=""text/javascript"" src=""../jqueryui/js/date.js""></script>" & vbCrLf & "    ")
            parameterContainer.Controls(4).RenderControl(writer)
            Me.WriteUTF8ResourceString(writer, 642, 5, True)
            parameterContainer.Controls(5).RenderControl(writer)
            parameterContainer.Controls(6).RenderControl(writer)
            parameterContainer.Controls(7).RenderControl(writer)
            writer.Write(vbCrLf & "    <script src=""../jqueryui/js/Clock_Plug_in.min.js"" type=""text/javascript""></script>" & vbCrLf & "    ")
            parameterContainer.Controls(8).RenderControl(writer)
            parameterContainer.Controls(9).RenderControl(writer)
            Me.WriteUTF8ResourceString(writer, 1113, 551, True)
            writer.Write(System.DateTime.Now.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture))
            writer.Write("');" & vbCrLf & "            $('#txtTDate').val('")
            writer.Write(System.DateTime.Now.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture))
            Me.WriteUTF8ResourceString(writer, 1894, 3313, True)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildScript1() As ScriptManager
            Dim manager As New ScriptManager()
            script1 = manager
            manager.ID = "script1"
            Return manager
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub BuildProgressTemplate(ByVal container As Control)
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div style=""width: 61%; margin-top: 5%; margin-left: 20%; display:none;"" class=""divNormalMessage"">" & vbCrLf & "                    Processing.. Please Wait..." & vbCrLf & "                </div>" & vbCrLf & "            "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildUpdateProgress1() As UpdateProgress
            Dim progress As New UpdateProgress()
            UpdateProgress1 = progress
            progress.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf BuildProgressTemplate))
            progress.ID = "UpdateProgress1"
            progress.AssociatedUpdatePanelID = "UpdatePanel1"
            Return progress
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildLblHelpdesk() As HtmlGenericControl
            Dim label As New HtmlGenericControl("label")
            lblhelpdesk = label
            Dim accessor As IAttributeAccessor = label
            accessor.SetAttribute("style", "margin-left: 60%; color: crimson;")
            label.ID = "lblhelpdesk"
            Return label
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildHidOpnKey() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidOpnKey = hidden
            hidden.TemplateControl = Me
            Dim accessor As IAttributeAccessor = hidden
            accessor.SetAttribute("type", "hidden")
            hidden.ID = "hidOpnKey"
            Return hidden
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildHidMode() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidMode = hidden
            hidden.TemplateControl = Me
            Dim accessor As IAttributeAccessor = hidden
            accessor.SetAttribute("type", "hidden")
            hidden.ID = "hidMode"
            Return hidden
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildSpan3() As HtmlGenericControl
            Dim span As New HtmlGenericControl("span")
            Span3 = span
            span.TemplateControl = Me
            span.ID = "Span3"
            Dim accessor As IAttributeAccessor = span
            accessor.SetAttribute("class", "")
            accessor.SetAttribute("style", "cursor: default; font-weight: bold; ")
            Dim parser As IParserAccessor = span
            parser.AddParsedSubObject(New LiteralControl("From Date"))
            Return span
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildTxtFDate() As HtmlInputText
            Dim input As New HtmlInputText()
            txtFDate = input
            input.TemplateControl = Me
            Dim accessor As IAttributeAccessor = input
            accessor.SetAttribute("type", "text")
            input.ID = "txtFDate"
            accessor.SetAttribute("class", "TextMask")
            accessor.SetAttribute("style", "height: 16px; width: 80px")
            accessor.SetAttribute("onkeypress", "return NumbersOnly(event);")
            accessor.SetAttribute("readonly", "readonly")
            Return input
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildSpan4() As HtmlGenericControl
            Dim span As New HtmlGenericControl("span")
            Span4 = span
            span.TemplateControl = Me
            span.ID = "Span4"
            Dim accessor As IAttributeAccessor = span
            accessor.SetAttribute("class", "")
            accessor.SetAttribute("style", "margin-right: 6%; cursor: default; font-weight: bold; ")
            Dim parser As IParserAccessor = span
            parser.AddParsedSubObject(New LiteralControl("To Date"))
            Return span
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildTxtTDate() As HtmlInputText
            Dim input As New HtmlInputText()
            txtTDate = input
            input.TemplateControl = Me
            Dim accessor As IAttributeAccessor = input
            accessor.SetAttribute("type", "text")
            input.ID = "txtTDate"
            accessor.SetAttribute("class", "TextMask")
            accessor.SetAttribute("style", "height: 16px; width: 80px")
            accessor.SetAttribute("onkeypress", "return NumbersOnly(event);")
            accessor.SetAttribute("readonly", "readonly")
            Return input
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildSpan5() As HtmlGenericControl
            Dim span As New HtmlGenericControl("span")
            Span5 = span
            span.TemplateControl = Me
            span.ID = "Span5"
            Dim accessor As IAttributeAccessor = span
            accessor.SetAttribute("class", "")
            accessor.SetAttribute("style", "width: 100%; cursor: default; font-weight: bold; ")
            Dim parser As IParserAccessor = span
            parser.AddParsedSubObject(New LiteralControl("Doctor"))
            Return span
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildDdlSearch() As DropDownList
            Dim dropDown As New DropDownList()
            ddlSearch = dropDown
            dropDown.TemplateControl = Me
            dropDown.ApplyStyleSheetSkin(Me)
            dropDown.ID = "ddlSearch"
            dropDown.AutoPostBack = True
            dropDown.Width = New Unit(170.0, UnitType.Pixel)
            dropDown.TabIndex = 3
            Return dropDown
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildBtnSearch() As Button
            Dim searchButton As New Button()
            btnSearch = searchButton
            searchButton.TemplateControl = Me
            searchButton.ApplyStyleSheetSkin(Me)
            searchButton.ID = "btnSearch"
            searchButton.CssClass = "NewButton"
            searchButton.Text = "Show"
            Dim accessor As IAttributeAccessor = searchButton
            accessor.SetAttribute("Style", "width: 90px; float: left; left: 15%; ")
            searchButton.UseSubmitBehavior = False
            Return searchButton
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub BuildFilterTemplate(ByVal container As Control)
            Dim fromDateLabel As HtmlGenericControl
            Dim fromDate As HtmlInputText
            Dim toDateLabel As HtmlGenericControl
            Dim toDate As HtmlInputText
            Dim doctorLabel As HtmlGenericControl
            Dim doctorList As DropDownList
            Dim searchButton As Button
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(6366, 351, True))
            fromDateLabel = BuildSpan3()
            parser.AddParsedSubObject(fromDateLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        </td>" & vbCrLf & "                                                        <td style=""width: 10%;"">" & vbCrLf & "                                                            "))
            fromDate = BuildTxtFDate()
            parser.AddParsedSubObject(fromDate)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        </td>" & vbCrLf & "                                                        <td style=""width: 5%"">" & vbCrLf & "                                                            "))
            toDateLabel = BuildSpan4()
            parser.AddParsedSubObject(toDateLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        </td>" & vbCrLf & "                                                        <td style=""width: 10%;"">" & vbCrLf & "                                                            "))
            toDate = BuildTxtTDate()
            parser.AddParsedSubObject(toDate)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7867, 169, True))
            doctorLabel = BuildSpan5()
            parser.AddParsedSubObject(doctorLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                    </td>" & vbCrLf & "                                                                    <td style=""width: 1%;"">" & vbCrLf & "                                                                        "))
            doctorList = BuildDdlSearch()
            parser.AddParsedSubObject(doctorList)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8655, 156, True))
            searchButton = BuildBtnSearch()
            parser.AddParsedSubObject(searchButton)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(9066, 217, True))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildUpdatePanel2() As UpdatePanel
            Dim panel As New UpdatePanel()
            UpdatePanel2 = panel
            panel.TemplateControl = Me
            panel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf BuildFilterTemplate))
            panel.ID = "UpdatePanel2"
            Dim accessor As IAttributeAccessor = TryCast(CObj(panel), IAttributeAccessor)
            If accessor IsNot Nothing Then accessor.SetAttribute("style", "margin-top: 4px;")
            Return panel
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub BuildPagerSettings(ByVal settings As PagerSettings)
            settings.Mode = PagerButtons.NumericFirstLast
            settings.FirstPageText = "First"
            settings.NextPageText = "Next"
            settings.PreviousPageText = "Prev."
            settings.LastPageText = "Last"
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub BuildPagerStyle(ByVal style As TableItemStyle)
            style.CssClass = "pgr"
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildRowNumberLiteral() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                                                                    ")
            literal.SetStaticString(1, vbCrLf & "                                                                ")
            AddHandler literal.DataBinding, AddressOf DataBindRowNumber
            Return literal
        End Function

        Public Sub DataBindRowNumber(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            target.SetDataBoundString(0, Convert.ToString(container.DataItemIndex + 1, CultureInfo.CurrentCulture))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub BuildRowNumberTemplate(ByVal container As Control)
            Dim literal As DataBoundLiteralControl = BuildRowNumberLiteral()
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(literal)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub BuildRowNumberHeaderStyle(ByVal style As TableItemStyle)
            style.HorizontalAlign = HorizontalAlign.Left
            style.Width = New Unit(10.0, UnitType.Pixel)
            style.Font.Names = New String() {"Arial"}
            style.Height = New Unit(3.83F, UnitType.Ex)
            style.Font.Size = New FontUnit(New Unit(13.0, UnitType.Pixel))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub BuildRowNumberItemStyle(ByVal style As TableItemStyle)
            style.HorizontalAlign = HorizontalAlign.Left
            style.Width = New Unit(10.0, UnitType.Pixel)
            style.Font.Names = New String() {"Arial"}
            style.Height = New Unit(2.83F, UnitType.Ex)
            style.Font.Size = New FontUnit(New Unit(11.0, UnitType.Pixel))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildRowNumberField() As TemplateField
            Dim field As New TemplateField()
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf BuildRowNumberTemplate), Nothing)
            field.HeaderText = "Sl#"
            BuildRowNumberHeaderStyle(field.HeaderStyle)
            BuildRowNumberItemStyle(field.ItemStyle)
            Return field
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub BuildDateHeaderStyle(ByVal style As TableItemStyle)
            style.HorizontalAlign = HorizontalAlign.Left
            style.Width = New Unit(15.0, UnitType.Pixel)
            style.Font.Names = New String() {"Arial"}
            style.Height = New Unit(3.83F, UnitType.Ex)
            style.Font.Size = New FontUnit(New Unit(13.0, UnitType.Pixel))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub BuildDateItemStyle(ByVal style As TableItemStyle)
            style.HorizontalAlign = HorizontalAlign.Left
            style.Width = New Unit(15.0, UnitType.Pixel)
            style.Font.Names = New String() {"Arial"}
            style.Height = New Unit(2.83F, UnitType.Ex)
            style.Font.Size = New FontUnit(New Unit(11.0, UnitType.Pixel))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildDateField() As BoundField
            Dim field As New BoundField()
            field.DataField = "chd_out"
            field.HeaderText = "Date"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            BuildDateHeaderStyle(field.HeaderStyle)
            BuildDateItemStyle(field.ItemStyle)
            Return field
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub BuildPatientIdHeaderStyle(ByVal style As TableItemStyle)
            style.HorizontalAlign = HorizontalAlign.Left
            style.Width = New Unit(15.0, UnitType.Pixel)
            style.Font.Names = New String() {"Arial"}
            style.Height = New Unit(3.83F, UnitType.Ex)
            style.Font.Size = New FontUnit(New Unit(13.0, UnitType.Pixel))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub BuildPatientIdItemStyle(ByVal style As TableItemStyle)
            style.HorizontalAlign = HorizontalAlign.Left
            style.Width = New Unit(15.0, UnitType.Pixel)
            style.Font.Names = New String() {"Arial"}
            style.Height = New Unit(2.83F, UnitType.Ex)
            style.Font.Size = New FontUnit(New Unit(11.0, UnitType.Pixel))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildPatientIdField() As BoundField
            Dim field As New BoundField()
            field.DataField = "PTNO"
            field.HeaderText = "Patient ID"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            BuildPatientIdHeaderStyle(field.HeaderStyle)
            BuildPatientIdItemStyle(field.ItemStyle)
            Return field
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildCharoutHidden() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            Dim accessor As IAttributeAccessor = hidden
            accessor.SetAttribute("type", "hidden")
            hidden.ID = "hidCharout"
            AddHandler hidden.DataBinding, AddressOf DataBindCharout
            Return hidden
        End Function

        Public Sub DataBindCharout(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            target.Value = Convert.ToString(container.DataItem("CHD_OUT"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildVscSlnoHidden() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            Dim accessor As IAttributeAccessor = hidden
            accessor.SetAttribute("type", "hidden")
            hidden.ID = "hidVscSlno"
            AddHandler hidden.DataBinding, AddressOf DataBindVscSlno
            Return hidden
        End Function

        Public Sub DataBindVscSlno(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            target.Value = Convert.ToString(container.DataItem("VSC_SLNO"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildPtnoHidden() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            Dim accessor As IAttributeAccessor = hidden
            accessor.SetAttribute("type", "hidden")
            hidden.ID = "hidPtno"
            AddHandler hidden.DataBinding, AddressOf DataBindPtno
            Return hidden
        End Function

        Public Sub DataBindPtno(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            target.Value = Convert.ToString(container.DataItem("PTNO"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildChcTypeHidden() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            Dim accessor As IAttributeAccessor = hidden
            accessor.SetAttribute("type", "hidden")
            hidden.ID = "hidChcType"
            AddHandler hidden.DataBinding, AddressOf DataBindChcType
            Return hidden
        End Function

        Public Sub DataBindChcType(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            target.Value = Convert.ToString(container.DataItem("CHC_TYPE"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildDocCodeHidden() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            Dim accessor As IAttributeAccessor = hidden
            accessor.SetAttribute("type", "hidden")
            hidden.ID = "hidDocCode"
            AddHandler hidden.DataBinding, AddressOf DataBindDocCode
            Return hidden
        End Function

        Public Sub DataBindDocCode(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            target.Value = Convert.ToString(container.DataItem("DO_CODE"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildEditHidden() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            Dim accessor As IAttributeAccessor = hidden
            accessor.SetAttribute("type", "hidden")
            hidden.ID = "hidEdit"
            AddHandler hidden.DataBinding, AddressOf DataBindEdit
            Return hidden
        End Function

        Public Sub DataBindEdit(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            target.Value = Convert.ToString(container.DataItem("Saved"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildPatientNameLabel() As Label
            Dim nameLabel As New Label()
            nameLabel.TemplateControl = Me
            nameLabel.ApplyStyleSheetSkin(Me)
            nameLabel.ID = "lblPatientName"
            AddHandler nameLabel.DataBinding, AddressOf DataBindPatientName
            Return nameLabel
        End Function

        Public Sub DataBindPatientName(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As Label = CType(sender, Label)
            Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            target.Text = Convert.ToString(container.DataItem("PTNAME"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub BuildPatientNameTemplate(ByVal container As Control)
            Dim charout, vscSlno, ptno, chcType, docCode, edit As HtmlInputHidden
            Dim nameLabel As Label
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                    "))
            charout = BuildCharoutHidden()
            parser.AddParsedSubObject(charout)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                    "))
            vscSlno = BuildVscSlnoHidden()
            parser.AddParsedSubObject(vscSlno)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                    "))
            ptno = BuildPtnoHidden()
            parser.AddParsedSubObject(ptno)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                    "))
            chcType = BuildChcTypeHidden()
            parser.AddParsedSubObject(chcType)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                    "))
            docCode = BuildDocCodeHidden()
            parser.AddParsedSubObject(docCode)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                    "))
            edit = BuildEditHidden()
            parser.AddParsedSubObject(edit)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                    "))
            nameLabel = BuildPatientNameLabel()
            parser.AddParsedSubObject(nameLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub BuildPatientNameHeaderStyle(ByVal style As TableItemStyle)
            style.HorizontalAlign = HorizontalAlign.Left
            style.Width = New Unit(30.0, UnitType.Pixel)
            style.Font.Names = New String() {"Arial"}
            style.Height = New Unit(3.83F, UnitType.Ex)
            style.Font.Size = New FontUnit(New Unit(13.0, UnitType.Pixel))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub BuildPatientNameItemStyle(ByVal style As TableItemStyle)
            style.HorizontalAlign = HorizontalAlign.Left
            style.CssClass = "PInfoTd"
            style.Width = New Unit(25.0, UnitType.Pixel)
            style.Font.Names = New String() {"Arial"}
            style.Height = New Unit(2.83F, UnitType.Ex)
            style.Font.Size = New FontUnit(New Unit(11.0, UnitType.Pixel))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildPatientNameField() As TemplateField
            Dim field As New TemplateField()
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf BuildPatientNameTemplate), Nothing)
            field.HeaderText = "Patient Name"
            BuildPatientNameHeaderStyle(field.HeaderStyle)
            BuildPatientNameItemStyle(field.ItemStyle)
            Return field
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub BuildTypeHeaderStyle(ByVal style As TableItemStyle)
            style.HorizontalAlign = HorizontalAlign.Left
            style.Width = New Unit(15.0, UnitType.Pixel)
            style.Font.Names = New String() {"Arial"}
            style.Height = New Unit(3.83F, UnitType.Ex)
            style.Font.Size = New FontUnit(New Unit(13.0, UnitType.Pixel))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub BuildTypeItemStyle(ByVal style As TableItemStyle)
            style.HorizontalAlign = HorizontalAlign.Left
            style.Width = New Unit(15.0, UnitType.Pixel)
            style.Font.Names = New String() {"Arial"}
            style.Height = New Unit(2.83F, UnitType.Ex)
            style.Font.Size = New FontUnit(New Unit(11.0, UnitType.Pixel))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildTypeField() As BoundField
            Dim field As New BoundField()
            field.DataField = "PTC_DESC"
            field.HeaderText = "Type"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            BuildTypeHeaderStyle(field.HeaderStyle)
            BuildTypeItemStyle(field.ItemStyle)
            Return field
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildRequestedByLiteral() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                                                                       Dr. ")
            literal.SetStaticString(1, " " & vbCrLf & "                                                         ")
            AddHandler literal.DataBinding, AddressOf DataBindRequestedBy
            Return literal
        End Function

        Public Sub DataBindRequestedBy(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As IDataItemContainer
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            container = CType(target.BindingContainer, IDataItemContainer)
            target.SetDataBoundString(0, Convert.ToString(Me.Eval("REQBY"), CultureInfo.CurrentCulture))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub BuildRequestedByTemplate(ByVal container As Control)
            Dim literal As DataBoundLiteralControl = BuildRequestedByLiteral()
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(literal)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub BuildRequestedByHeaderStyle(ByVal style As TableItemStyle)
            style.HorizontalAlign = HorizontalAlign.Left
            style.Width = New Unit(15.0, UnitType.Pixel)
            style.Font.Names = New String() {"Arial"}
            style.Height = New Unit(3.83F, UnitType.Ex)
            style.Font.Size = New FontUnit(New Unit(13.0, UnitType.Pixel))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub BuildRequestedByItemStyle(ByVal style As TableItemStyle)
            style.HorizontalAlign = HorizontalAlign.Left
            style.Width = New Unit(15.0, UnitType.Pixel)
            style.Font.Names = New String() {"Arial"}
            style.Height = New Unit(2.83F, UnitType.Ex)
            style.Font.Size = New FontUnit(New Unit(11.0, UnitType.Pixel))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildRequestedByField() As TemplateField
            Dim field As New TemplateField()
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf BuildRequestedByTemplate), Nothing)
            field.HeaderText = "Requested by"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            BuildRequestedByHeaderStyle(field.HeaderStyle)
            BuildRequestedByItemStyle(field.ItemStyle)
            Return field
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub BuildSessionHeaderStyle(ByVal style As TableItemStyle)
            style.HorizontalAlign = HorizontalAlign.Left
            style.Width = New Unit(15.0, UnitType.Pixel)
            style.Font.Names = New String() {"Arial"}
            style.Height = New Unit(3.83F, UnitType.Ex)
            style.Font.Size = New FontUnit(New Unit(13.0, UnitType.Pixel))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub BuildSessionItemStyle(ByVal style As TableItemStyle)
            style.HorizontalAlign = HorizontalAlign.Left
            style.Width = New Unit(15.0, UnitType.Pixel)
            style.Font.Names = New String() {"Arial"}
            style.Height = New Unit(2.83F, UnitType.Ex)
            style.Font.Size = New FontUnit(New Unit(11.0, UnitType.Pixel))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildSessionField() As BoundField
            Dim field As New BoundField()
            field.DataField = "SESION"
            field.HeaderText = "Session"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            BuildSessionHeaderStyle(field.HeaderStyle)
            BuildSessionItemStyle(field.ItemStyle)
            Return field
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildReportText() As HtmlInputText
            Dim input As New HtmlInputText()
            input.TemplateControl = Me
            Dim accessor As IAttributeAccessor = input
            accessor.SetAttribute("type", "text")
            input.ID = "txtReport"
            accessor.SetAttribute("readonly", "readonly")
            accessor.SetAttribute("onkeypress", "return NumbersOnly(event);")
            AddHandler input.DataBinding, AddressOf DataBindReportText
            Return input
        End Function

        Public Sub DataBindReportText(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputText = CType(sender, HtmlInputText)
            Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            target.Value = Convert.ToString(If(IsDBNull(container.DataItem("CHD_PTREPORTEDTIME")), "", container.DataItem("CHD_PTREPORTEDTIME")), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildReportHidden() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            Dim accessor As IAttributeAccessor = hidden
            accessor.SetAttribute("type", "hidden")
            hidden.ID = "hidReport"
            AddHandler hidden.DataBinding, AddressOf DataBindReportHidden
            Return hidden
        End Function

        Public Sub DataBindReportHidden(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            target.Value = Convert.ToString(container.DataItem("CHD_PTREPORTEDTIME"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub BuildReportedTemplate(ByVal container As Control)
            Dim reportText As HtmlInputText
            Dim reportHidden As HtmlInputHidden
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                                                                    "))
            reportText = BuildReportText()
            parser.AddParsedSubObject(reportText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                    "))
            reportHidden = BuildReportHidden()
            parser.AddParsedSubObject(reportHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub BuildReportedHeaderStyle(ByVal style As TableItemStyle)
            style.HorizontalAlign = HorizontalAlign.Left
            style.Width = New Unit(30.0, UnitType.Pixel)
            style.Font.Names = New String() {"Arial"}
            style.Height = New Unit(3.83F, UnitType.Ex)
            style.Font.Size = New FontUnit(New Unit(13.0, UnitType.Pixel))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub BuildReportedItemStyle(ByVal style As TableItemStyle)
            style.HorizontalAlign = HorizontalAlign.Left
            style.CssClass = "PInfoTd"
            style.Width = New Unit(25.0, UnitType.Pixel)
            style.Font.Names = New String() {"Arial"}
            style.Height = New Unit(2.83F, UnitType.Ex)
            style.Font.Size = New FontUnit(New Unit(11.0, UnitType.Pixel))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildReportedField() As TemplateField
            Dim field As New TemplateField()
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf BuildReportedTemplate), Nothing)
            field.HeaderText = "Reported Time"
            BuildReportedHeaderStyle(field.HeaderStyle)
            BuildReportedItemStyle(field.ItemStyle)
            Return field
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildConsultedText() As HtmlInputText
            Dim input As New HtmlInputText()
            input.TemplateControl = Me
            Dim accessor As IAttributeAccessor = input
            accessor.SetAttribute("type", "text")
            input.ID = "txtConsulted"
            accessor.SetAttribute("readonly", "readonly")
            accessor.SetAttribute("onkeypress", "return NumbersOnly(event);")
            AddHandler input.DataBinding, AddressOf DataBindConsultedText
            Return input
        End Function

        Public Sub DataBindConsultedText(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputText = CType(sender, HtmlInputText)
            Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            target.Value = Convert.ToString(If(IsDBNull(container.DataItem("CHD_PTCONSULTTIME")), "", container.DataItem("CHD_PTCONSULTTIME")), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildConsultHidden() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            Dim accessor As IAttributeAccessor = hidden
            accessor.SetAttribute("type", "hidden")
            hidden.ID = "hidConsult"
            AddHandler hidden.DataBinding, AddressOf DataBindConsultHidden
            Return hidden
        End Function

        Public Sub DataBindConsultHidden(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            target.Value = Convert.ToString(container.DataItem("CHD_PTCONSULTTIME"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub BuildConsultedTemplate(ByVal container As Control)
            Dim consultedText As HtmlInputText
            Dim consultHidden As HtmlInputHidden
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                    "))
            consultedText = BuildConsultedText()
            parser.AddParsedSubObject(consultedText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                    "))
            consultHidden = BuildConsultHidden()
            parser.AddParsedSubObject(consultHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub BuildConsultedHeaderStyle(ByVal style As TableItemStyle)
            style.HorizontalAlign = HorizontalAlign.Left
            style.Width = New Unit(30.0, UnitType.Pixel)
            style.Font.Names = New String() {"Arial"}
            style.Height = New Unit(3.83F, UnitType.Ex)
            style.Font.Size = New FontUnit(New Unit(13.0, UnitType.Pixel))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub BuildConsultedItemStyle(ByVal style As TableItemStyle)
            style.HorizontalAlign = HorizontalAlign.Left
            style.CssClass = "PInfoTd"
            style.Width = New Unit(25.0, UnitType.Pixel)
            style.Font.Names = New String() {"Arial"}
            style.Height = New Unit(2.83F, UnitType.Ex)
            style.Font.Size = New FontUnit(New Unit(11.0, UnitType.Pixel))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildConsultedField() As TemplateField
            Dim field As New TemplateField()
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf BuildConsultedTemplate), Nothing)
            field.HeaderText = "Consulted Time"
            BuildConsultedHeaderStyle(field.HeaderStyle)
            BuildConsultedItemStyle(field.ItemStyle)
            Return field
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub BuildClearTemplate(ByVal container As Control)
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                    <img id='imgClear' class='track' src='../Img/Clear.png' title='Clear' style='cursor: pointer; margin-right: 5px;' />" & vbCrLf & "                                                                "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub BuildClearHeaderStyle(ByVal style As TableItemStyle)
            style.HorizontalAlign = HorizontalAlign.Left
            style.Width = New Unit(30.0, UnitType.Pixel)
            style.Font.Names = New String() {"Arial"}
            style.Height = New Unit(3.83F, UnitType.Ex)
            style.Font.Size = New FontUnit(New Unit(13.0, UnitType.Pixel))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub BuildClearItemStyle(ByVal style As TableItemStyle)
            style.HorizontalAlign = HorizontalAlign.Left
            style.CssClass = "PInfoTd"
            style.Width = New Unit(25.0, UnitType.Pixel)
            style.Font.Names = New String() {"Arial"}
            style.Height = New Unit(2.83F, UnitType.Ex)
            style.Font.Size = New FontUnit(New Unit(11.0, UnitType.Pixel))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildClearField() As TemplateField
            Dim field As New TemplateField()
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf BuildClearTemplate), Nothing)
            field.HeaderText = ""
            BuildClearHeaderStyle(field.HeaderStyle)
            BuildClearItemStyle(field.ItemStyle)
            Return field
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub BuildColumns(ByVal columns As DataControlFieldCollection)
            Dim rowNumberField As TemplateField = BuildRowNumberField()
            columns.Add(rowNumberField)
            Dim clearField As TemplateField
            Dim dateField As BoundField = BuildDateField()
            columns.Add(dateField)
            Dim patientIdField As BoundField = BuildPatientIdField()
            columns.Add(patientIdField)
            Dim patientNameField As TemplateField = BuildPatientNameField()
            columns.Add(patientNameField)
            Dim typeField As BoundField = BuildTypeField()
            columns.Add(typeField)
            Dim requestedByField As TemplateField = BuildRequestedByField()
            columns.Add(requestedByField)
            Dim sessionField As BoundField = BuildSessionField()
            columns.Add(sessionField)
            Dim reportedField As TemplateField = BuildReportedField()
            columns.Add(reportedField)
            Dim consultedField As TemplateField = BuildConsultedField()
            columns.Add(consultedField)
            clearField = BuildClearField()
            columns.Add(clearField)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildGrdCharout() As GridView
            Dim grid As New GridView()
            grdCharout = grid
            grid.TemplateControl = Me
            grid.ApplyStyleSheetSkin(Me)
            grid.ID = "grdCharout"
            grid.CssClass = "CommonTable dataTable"
            grid.AllowSorting = True
            grid.AutoGenerateColumns = False
            grid.BorderStyle = BorderStyle.None
            grid.CellPadding = 4
            grid.AllowPaging = False
            grid.GridLines = GridLines.None
            grid.Width = New Unit(100.0, UnitType.Percentage)
            BuildPagerSettings(grid.PagerSettings)
            BuildPagerStyle(grid.PagerStyle)
            BuildColumns(grid.Columns)
            Return grid
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildBtSave() As HtmlInputButton
            Dim saveButton As New HtmlInputButton()
            btSave = saveButton
            saveButton.TemplateControl = Me
            saveButton.ID = "btSave"
            Dim accessor As IAttributeAccessor = saveButton
            accessor.SetAttribute("type", "button")
            accessor.SetAttribute("class", "NewButton")
            saveButton.Value = "Save[Alt+S]"
            accessor.SetAttribute("accesskey", "s")
            accessor.SetAttribute("style", "width: 100px; height:30px;")
            accessor.SetAttribute("title", "Save")
            Return saveButton
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildCloseButton() As HtmlInputButton
            Dim closeInput As New HtmlInputButton()
            CloseButton = closeInput
            closeInput.TemplateControl = Me
            closeInput.ID = "CloseButton"
            Dim accessor As IAttributeAccessor = closeInput
            accessor.SetAttribute("type", "button")
            accessor.SetAttribute("class", "NewButton")
            closeInput.Value = "Close[Alt+O]"
            accessor.SetAttribute("style", "width: 100px; height:30px;")
            accessor.SetAttribute("title", "Close")
            Return closeInput
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub BuildMainTemplate(ByVal container As Control)
            Dim openKey, mode As HtmlInputHidden
            Dim filterPanel As UpdatePanel
            Dim grid As GridView
            Dim saveButton, closeInput As HtmlInputButton
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            openKey = BuildHidOpnKey()
            parser.AddParsedSubObject(openKey)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            mode = BuildHidMode()
            parser.AddParsedSubObject(mode)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(6169, 84, True))
            filterPanel = BuildUpdatePanel2()
            parser.AddParsedSubObject(filterPanel)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(9336, 112, True))
            grid = BuildGrdCharout()
            parser.AddParsedSubObject(grid)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(18224, 21, True))
            saveButton = BuildBtSave()
            parser.AddParsedSubObject(saveButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            closeInput = BuildCloseButton()
            parser.AddParsedSubObject(closeInput)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </div>" & vbCrLf & "            "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildUpdatePanel1() As UpdatePanel
            Dim panel As New UpdatePanel()
            UpdatePanel1 = panel
            panel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf BuildMainTemplate))
            panel.ID = "UpdatePanel1"
            Dim accessor As IAttributeAccessor = TryCast(CObj(panel), IAttributeAccessor)
            If accessor IsNot Nothing Then accessor.SetAttribute("style", "width: 100%; box-sizing:border-box;")
            Return panel
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildForm1() As HtmlForm
            Dim form As New HtmlForm()
            form1 = form
            form.ID = "form1"
            Dim manager As ScriptManager
            Dim progress As UpdateProgress
            Dim helpdeskLabel As HtmlGenericControl
            Dim mainPanel As UpdatePanel
            Dim parser As IParserAccessor = form
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            manager = BuildScript1()
            parser.AddParsedSubObject(manager)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            progress = BuildUpdateProgress1()
            parser.AddParsedSubObject(progress)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div class=""TitleDisplay"">" & vbCrLf & "            Chart Out List For Analysis" & vbCrLf & "        "))
            helpdeskLabel = BuildLblHelpdesk()
            parser.AddParsedSubObject(helpdeskLabel)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(5890, 21, True))
            mainPanel = BuildUpdatePanel1()
            parser.AddParsedSubObject(mainPanel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            Return form
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub BuildControlTree(ByVal page As mrd_mrdpatientanalysisentry_aspx)
            InitializeCulture()
            Dim head As HtmlHead
            Dim form As HtmlForm
            Dim parser As IParserAccessor = page
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html>" & vbCrLf & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            head = BuildHead()
            parser.AddParsedSubObject(head)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
            form = BuildForm1()
            parser.AddParsedSubObject(form)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(stringResource, 0)
            BuildControlTree(Me)
            Me.AddWrappedFileDependencies(wrappedFileDependencies)
            Me.Request.ValidateInput()
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return 1424294839
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
