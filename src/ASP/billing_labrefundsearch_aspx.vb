Namespace ASP

    ''' <summary>
    ''' Serves the refund search page: its constructor records the page's path and source-file
    ''' dependencies, FrameworkInitialize builds the whole control tree through the __BuildControl
    ''' methods, and __Render__control1 writes the surrounding HTML around the single form. The form
    ''' holds a ScriptManager, an UpdateProgress and an UpdatePanel whose content is the search
    ''' inputs, the results GridView and two hidden fields. The grid's eight columns are bound per
    ''' row: plain BoundFields for data columns, and template fields whose DataBinding handlers read
    ''' the current row through Eval or the row's DataItem.
    ''' </summary>
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class billing_labrefundsearch_aspx
        Inherits Global.Billing_LabRefundSearch

        ''' <summary>
        ''' Shared by every instance of the page in the application domain; once the first
        ''' constructor sets it, later constructions skip rebuilding the dependency list and reuse
        ''' __fileDependencies.
        ''' </summary>
        Private Shared __initialized As Boolean

        ''' <summary>
        ''' Holds the wrapped dependency object from GetWrappedFileDependencies; FrameworkInitialize
        ''' hands this same object to AddWrappedFileDependencies on every request, so it must be
        ''' filled before the first FrameworkInitialize runs, which the constructor guarantees.
        ''' </summary>
        Private Shared __fileDependencies As Object

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            ' Set on every instance, not only the first, because each page object needs its own
            ' virtual path for resolving relative URLs and the dependency paths below.
            Me.AppRelativeVirtualPath = "~/Billing/LabRefundSearch.aspx"
            ' Only the first construction builds the dependency list; a later one finds the flag
            ' already set and leaves __fileDependencies as it is.
            If Not __initialized Then
                ' VB array bounds are upper bounds, so dependencies(1) holds two elements, indices
                ' 0 and 1: the markup file and its code file.
                Dim dependencies(1) As String
                dependencies(0) = "~/Billing/LabRefundSearch.aspx"
                dependencies(1) = "~/Billing/LabRefundSearch.aspx.vb"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            ' ScriptTimeout is in seconds and is set on every construction, before any request
            ' processing in ProcessRequest runs.
            Me.Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' Returning False turns off the framework's automatic wiring of handlers by method name,
        ''' so page events only reach handlers that are attached explicitly.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlScriptManger1() As System.Web.UI.ScriptManager
            Dim control As New System.Web.UI.ScriptManager()
            Me.ScriptManger1 = control
            control.ID = "ScriptManger1"
            Return control
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control2(ByVal __ctrl As System.Web.UI.Control)
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                <div class=""divLoadStatus"" style=""top:-30px;"">" & vbCrLf & "                    Processing.. Please Wait..." & vbCrLf & "                </div>" & vbCrLf & "            "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlUpdateProgess1() As System.Web.UI.UpdateProgress
            Dim control As New System.Web.UI.UpdateProgress()
            Me.UpdateProgess1 = control
            ' The template is not instantiated here; CompiledTemplateBuilder calls
            ' __BuildControl__control2 later, when the UpdateProgress builds its contents.
            control.ProgressTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control2))
            control.ID = "UpdateProgess1"
            Return control
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtRefund() As System.Web.UI.HtmlControls.HtmlInputText
            Dim control As New System.Web.UI.HtmlControls.HtmlInputText()
            Me.txtRefund = control
            ' Attributes that HtmlInputText has no typed property for are set through
            ' IAttributeAccessor, which writes them straight into the rendered tag.
            DirectCast(control, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
            DirectCast(control, System.Web.UI.IAttributeAccessor).SetAttribute("class", "")
            control.Name = "txtRefund"
            control.ID = "txtRefund"
            DirectCast(control, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 90%;")
            DirectCast(control, System.Web.UI.IAttributeAccessor).SetAttribute("placeholder", "Refund No")
            control.Value = ""
            control.MaxLength = 6
            DirectCast(control, System.Web.UI.IAttributeAccessor).SetAttribute("onkeypress", "return numOnly(event)")
            Return control
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtRefrmdate() As System.Web.UI.HtmlControls.HtmlInputText
            Dim control As New System.Web.UI.HtmlControls.HtmlInputText()
            Me.txtRefrmdate = control
            DirectCast(control, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
            DirectCast(control, System.Web.UI.IAttributeAccessor).SetAttribute("class", "")
            control.Name = "txtRefrmdate"
            control.ID = "txtRefrmdate"
            DirectCast(control, System.Web.UI.IAttributeAccessor).SetAttribute("readonly", "readonly")
            DirectCast(control, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 90%;")
            control.Value = ""
            DirectCast(control, System.Web.UI.IAttributeAccessor).SetAttribute("placeholder", "Refund Date")
            control.MaxLength = 6
            Return control
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtReTodate() As System.Web.UI.HtmlControls.HtmlInputText
            Dim control As New System.Web.UI.HtmlControls.HtmlInputText()
            Me.txtReTodate = control
            DirectCast(control, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
            DirectCast(control, System.Web.UI.IAttributeAccessor).SetAttribute("class", "")
            control.Name = "txtReTodate"
            control.ID = "txtReTodate"
            DirectCast(control, System.Web.UI.IAttributeAccessor).SetAttribute("readonly", "readonly")
            DirectCast(control, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 90%;")
            control.Value = ""
            DirectCast(control, System.Web.UI.IAttributeAccessor).SetAttribute("placeholder", "Refund Date")
            control.MaxLength = 6
            Return control
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtPatientID() As System.Web.UI.HtmlControls.HtmlInputText
            Dim control As New System.Web.UI.HtmlControls.HtmlInputText()
            Me.txtPatientID = control
            DirectCast(control, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
            DirectCast(control, System.Web.UI.IAttributeAccessor).SetAttribute("class", " ")
            control.Name = "txtPatientID"
            control.ID = "txtPatientID"
            DirectCast(control, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 90%;")
            control.Value = ""
            DirectCast(control, System.Web.UI.IAttributeAccessor).SetAttribute("placeholder", "Patient ID")
            control.MaxLength = 10
            Return control
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbtnPatientSearch() As System.Web.UI.WebControls.Button
            Dim control As New System.Web.UI.WebControls.Button()
            Me.btnPatientSearch = control
            ' The skin is applied first so that the CssClass, Text and other values set on the
            ' following lines override anything the style sheet theme supplies.
            control.ApplyStyleSheetSkin(Me)
            control.ID = "btnPatientSearch"
            control.CssClass = "NewButton"
            control.Text = "Search [Alt+R]"
            control.AccessKey = "R"
            ' With UseSubmitBehavior off, the button renders as a plain type="button" input that
            ' posts back through the framework's postback script rather than as a submit button,
            ' so pressing Enter in a text box does not act as this button.
            control.UseSubmitBehavior = False
            control.ToolTip = "Search Refund"
            DirectCast(control, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "height: 30px; margin-top: 0px;")
            Return control
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbtnClear() As System.Web.UI.HtmlControls.HtmlButton
            Dim control As New System.Web.UI.HtmlControls.HtmlButton()
            Me.btnClear = control
            control.ID = "btnClear"
            ' type="button" keeps the browser from treating this element as a form submit.
            DirectCast(control, System.Web.UI.IAttributeAccessor).SetAttribute("type", "button")
            DirectCast(control, System.Web.UI.IAttributeAccessor).SetAttribute("title", "Clear")
            DirectCast(control, System.Web.UI.IAttributeAccessor).SetAttribute("class", "NewButton")
            DirectCast(control, System.Web.UI.IAttributeAccessor).SetAttribute("style", "height: 30px;margin-top:0px;")
            Dim parser As System.Web.UI.IParserAccessor = control
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            Clear [Alt+C]"))
            Return control
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlPatientSearch() As System.Web.UI.HtmlControls.HtmlGenericControl
            Dim control As New System.Web.UI.HtmlControls.HtmlGenericControl("div")
            Me.PatientSearch = control
            ' TemplateControl is set so the div and its children resolve relative paths and skins
            ' against this page.
            control.TemplateControl = Me
            control.ID = "PatientSearch"
            DirectCast(control, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 100%; margin-top: 0px; box-sizing: border-box;")
            Dim refundInput, fromDateInput, toDateInput, patientIdInput As System.Web.UI.HtmlControls.HtmlInputText
            Dim searchButton As System.Web.UI.WebControls.Button
            Dim clearButton As System.Web.UI.HtmlControls.HtmlButton
            Dim parser As System.Web.UI.IParserAccessor = control
            ' Children are added in the order they render, so the literal HTML pieces and the
            ' built controls must be interleaved exactly in this sequence to produce well-formed
            ' table rows and cells.
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf &
                "                            <table id=""tblpatient"" style=""width: 100%; margin-left: 0px; margin-top: 0px; padding: 0px; box-sizing: border-box;"">" & vbCrLf &
                "                                <tr>" & vbCrLf &
                "                                    <td style=""width: 10%; text-align: center;"">Refund No" & vbCrLf &
                "                                    </td>" & vbCrLf &
                "                                    <td style=""width: 10%;"">" & vbCrLf &
                "                                        "))
            ' Each builder also stores the control in its page field (txtRefund and the others),
            ' so the base class can read the posted values through those fields after this tree is
            ' built.
            refundInput = Me.__BuildControltxtRefund()
            parser.AddParsedSubObject(refundInput)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 10%; text-align: center;"">Refund From Date</td>" & vbCrLf & "                                    <td style=""width: 10%;"">" & vbCrLf & "                                        "))
            fromDateInput = Me.__BuildControltxtRefrmdate()
            parser.AddParsedSubObject(fromDateInput)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl("</td>" & vbCrLf & "                                    <td style=""width: 10%; text-align: center;"">Refund To Date</td>" & vbCrLf & "                                    <td style=""width: 10%;"">" & vbCrLf & "                                        "))
            toDateInput = Me.__BuildControltxtReTodate()
            parser.AddParsedSubObject(toDateInput)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl("</td>" & vbCrLf & "                                    <td style=""width: 10%; text-align: center;"">Patient ID</td>" & vbCrLf & "                                    <td style=""width: 10%;"">" & vbCrLf & "                                        "))
            patientIdInput = Me.__BuildControltxtPatientID()
            parser.AddParsedSubObject(patientIdInput)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 10%; text-align: center;"">" & vbCrLf & "                                        "))
            ' The search button sits in its own centered cell after the four inputs; the clear
            ' button gets the next cell.
            searchButton = Me.__BuildControlbtnPatientSearch()
            parser.AddParsedSubObject(searchButton)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 10%; text-align: center;"">" & vbCrLf & "                                        "))
            clearButton = Me.__BuildControlbtnClear()
            parser.AddParsedSubObject(clearButton)
            ' Closes the last cell, the row and the table opened by the first literal in this div.
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(" " & vbCrLf &
                "                                    </td>" & vbCrLf &
                "                                </tr>" & vbCrLf &
                "                            </table>" & vbCrLf &
                "                    "))
            Return control
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As System.Web.UI.DataBoundLiteralControl
            Dim control As New System.Web.UI.DataBoundLiteralControl(2, 1)
            control.TemplateControl = Me
            control.SetStaticString(0, vbCrLf & "                                        ")
            control.SetStaticString(1, vbCrLf & "                                    ")
            AddHandler control.DataBinding, AddressOf Me.__DataBind__control7
            Return control
        End Function

        ''' <summary>
        ''' Sets the row's serial number from its position in the data: DataItemIndex is zero-based,
        ''' so the first row (index 0) shows "1", the fifth (index 4) shows "5".
        ''' </summary>
        Public Sub __DataBind__control7(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim container As System.Web.UI.IDataItemContainer
            Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
            ' BindingContainer is the grid row being bound; CType throws InvalidCastException if
            ' the literal is ever bound inside a container that does not implement
            ' IDataItemContainer.
            container = CType(target.BindingContainer, System.Web.UI.IDataItemContainer)
            ' The index is turned into text with the current culture, matching how the other bound
            ' values on the page are formatted.
            target.SetDataBoundString(0, System.Convert.ToString(container.DataItemIndex + 1, System.Globalization.CultureInfo.CurrentCulture))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control6(ByVal __ctrl As System.Web.UI.Control)
            Dim indexLiteral As System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control7()
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(indexLiteral)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control8(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
            __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As System.Web.UI.WebControls.TemplateField
            Dim field As New System.Web.UI.WebControls.TemplateField()
            field.ItemTemplate = New System.Web.UI.CompiledBindableTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control6), Nothing)
            field.HeaderText = "Sl#"
            field.HeaderStyle.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left
            Me.__BuildControl__control8(field.HeaderStyle)
            Return field
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control10(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
            __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control11(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
            __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control9() As System.Web.UI.WebControls.BoundField
            Dim field As New System.Web.UI.WebControls.BoundField()
            field.DataField = "rfd_date"
            field.HeaderText = "Refund Date"
            field.HeaderStyle.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left
            field.ItemStyle.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left
            Me.__BuildControl__control10(field.HeaderStyle)
            Me.__BuildControl__control11(field.ItemStyle)
            Return field
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control13(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
            __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control14(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
            __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control12() As System.Web.UI.WebControls.BoundField
            Dim field As New System.Web.UI.WebControls.BoundField()
            field.DataField = "RF_NO"
            field.HeaderText = "Refund#"
            field.HeaderStyle.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left
            field.ItemStyle.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left
            Me.__BuildControl__control13(field.HeaderStyle)
            Me.__BuildControl__control14(field.ItemStyle)
            Return field
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control16(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
            __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control17(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
            __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control15() As System.Web.UI.WebControls.BoundField
            Dim field As New System.Web.UI.WebControls.BoundField()
            field.DataField = "PT_NO"
            field.HeaderText = "Patient ID"
            field.HeaderStyle.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left
            field.ItemStyle.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left
            Me.__BuildControl__control16(field.HeaderStyle)
            Me.__BuildControl__control17(field.ItemStyle)
            Return field
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control20() As System.Web.UI.DataBoundLiteralControl
            Dim control As New System.Web.UI.DataBoundLiteralControl(2, 1)
            control.TemplateControl = Me
            control.SetStaticString(0, vbCrLf & "                                        <input id=""rfslno"" type=""hidden"" data-rfslno='")
            control.SetStaticString(1, "' class=""noclass"" />" & vbCrLf & "                                        ")
            AddHandler control.DataBinding, AddressOf Me.__DataBind__control20
            Return control
        End Function

        ''' <summary>
        ''' Me.Eval reads RFC_slno from the data item currently being bound, which during grid
        ''' binding is the row being built.
        ''' </summary>
        Public Sub __DataBind__control20(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim container As System.Web.UI.IDataItemContainer
            Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
            container = CType(target.BindingContainer, System.Web.UI.IDataItemContainer)
            target.SetDataBoundString(0, System.Convert.ToString(Me.Eval("RFC_slno"), System.Globalization.CultureInfo.CurrentCulture))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control21() As System.Web.UI.WebControls.Label
            Dim control As New System.Web.UI.WebControls.Label()
            control.TemplateControl = Me
            ' As with the search button, the skin goes on before other settings so later values
            ' win.
            control.ApplyStyleSheetSkin(Me)
            control.ID = "PTC_PTNAME"
            AddHandler control.DataBinding, AddressOf Me.__DataBinding__control21
            Return control
        End Function

        ''' <summary>
        ''' Builds the displayed name as the sac_alias value with its periods removed, then ". ",
        ''' then ptc_name: an alias of "Mr." and a name of "John" give "Mr. John".
        ''' </summary>
        Public Sub __DataBinding__control21(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim container As System.Web.UI.IDataItemContainer
            Dim target As System.Web.UI.WebControls.Label = CType(sender, System.Web.UI.WebControls.Label)
            container = CType(target.BindingContainer, System.Web.UI.IDataItemContainer)
            ' Periods are stripped from the alias first so that an alias already ending in a
            ' period does not show two; a database null alias gives an empty string from ToString,
            ' so the text starts with ". ".
            target.Text = System.Convert.ToString(Me.Eval("sac_alias").ToString().Replace(".", "") + ". " & Me.Eval("ptc_name"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control19(ByVal __ctrl As System.Web.UI.Control)
            Dim slnoLiteral As System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control20()
            Dim nameLabel As System.Web.UI.WebControls.Label
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(slnoLiteral)
            nameLabel = Me.__BuildControl__control21()
            parser.AddParsedSubObject(nameLabel)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control22(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
            __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control23(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
            __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left
            __ctrl.CssClass = "PInfoTd"
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control18() As System.Web.UI.WebControls.TemplateField
            Dim field As New System.Web.UI.WebControls.TemplateField()
            field.ItemTemplate = New System.Web.UI.CompiledBindableTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control19), Nothing)
            field.HeaderText = "Patient Name"
            Me.__BuildControl__control22(field.HeaderStyle)
            Me.__BuildControl__control23(field.ItemStyle)
            Return field
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control25(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
            __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control26(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
            __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control24() As System.Web.UI.WebControls.BoundField
            Dim field As New System.Web.UI.WebControls.BoundField()
            field.DataField = "RFC_CACR"
            field.HeaderText = "Type"
            field.HeaderStyle.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left
            field.ItemStyle.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left
            Me.__BuildControl__control25(field.HeaderStyle)
            Me.__BuildControl__control26(field.ItemStyle)
            Return field
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control28(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
            __ctrl.CssClass = "headerStyleForamount"
            __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Right
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control29(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
            __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Right
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control27() As System.Web.UI.WebControls.BoundField
            Dim field As New System.Web.UI.WebControls.BoundField()
            field.DataField = "RFN_NETAMT"
            field.HeaderText = "Amount"
            field.HeaderStyle.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Right
            field.ItemStyle.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Right
            field.HeaderStyle.CssClass = "headerStyleForamount"
            Me.__BuildControl__control28(field.HeaderStyle)
            Me.__BuildControl__control29(field.ItemStyle)
            Return field
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control32() As System.Web.UI.DataBoundLiteralControl
            Dim control As New System.Web.UI.DataBoundLiteralControl(2, 1)
            control.TemplateControl = Me
            control.SetStaticString(0, vbCrLf & "                                        ")
            control.SetStaticString(1, vbCrLf & "                                        ")
            AddHandler control.DataBinding, AddressOf Me.__DataBind__control32
            Return control
        End Function

        ''' <summary>
        ''' Looks up RFC_CANCEL on the row's DataItem through late-bound default-property access
        ''' and, when it equals "C", writes the gold "Cancelled" badge; any other value writes
        ''' nothing.
        ''' </summary>
        Public Sub __DataBind__control32(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim container As System.Web.UI.IDataItemContainer
            Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
            container = CType(target.BindingContainer, System.Web.UI.IDataItemContainer)
            ' IIf evaluates both branches before choosing, which costs nothing here because both
            ' are constant strings; the chosen string is written into the cell as raw markup, not
            ' encoded.
            target.SetDataBoundString(0, System.Convert.ToString(IIf(container.DataItem("RFC_CANCEL") = "C", "<span id='lbCan' class='Legend LGShadow Priority' style='float:center;background-color:gold;color:Black;margin-left:2px;'><b>Cancelled<b></span>", ""), System.Globalization.CultureInfo.CurrentCulture))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control34() As System.Web.UI.DataBoundLiteralControl
            Dim control As New System.Web.UI.DataBoundLiteralControl(1, 1)
            AddHandler control.DataBinding, AddressOf Me.__DataBind__control34
            Return control
        End Function

        ''' <summary>
        ''' Reads RFC_CANCEL through Me.Eval and writes the badge when it equals "Y"; together with
        ''' the check in __DataBind__control32, which tests "C", a row shows one badge for either
        ''' code and none for any other value.
        ''' </summary>
        Public Sub __DataBind__control34(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim container As System.Web.UI.IDataItemContainer
            Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
            container = CType(target.BindingContainer, System.Web.UI.IDataItemContainer)
            target.SetDataBoundString(0, System.Convert.ToString(IIf(Me.Eval("RFC_CANCEL") = "Y", "<span id='lbCan' class='Legend LGShadow Priority' style='float:center;background-color:gold;color:Black;'><b>Cancelled<b></span>", ""), System.Globalization.CultureInfo.CurrentCulture))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control33() As System.Web.UI.WebControls.Label
            Dim control As New System.Web.UI.WebControls.Label()
            control.TemplateControl = Me
            control.ApplyStyleSheetSkin(Me)
            control.ID = "lblCancel"
            DirectCast(control, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "height: 10px; width: 15px; text-align: center")
            control.Text = ""
            Dim cancelLiteral As System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control34()
            Dim parser As System.Web.UI.IParserAccessor = control
            ' A Label with child controls renders those children instead of its Text, so this
            ' label's output is whatever the bound literal produces.
            parser.AddParsedSubObject(cancelLiteral)
            Return control
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control31(ByVal __ctrl As System.Web.UI.Control)
            Dim cancelLiteral As System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control32()
            Dim cancelLabel As System.Web.UI.WebControls.Label
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(cancelLiteral)
            cancelLabel = Me.__BuildControl__control33()
            parser.AddParsedSubObject(cancelLabel)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control35(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
            __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control36(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
            __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left
            __ctrl.CssClass = "PInfoTd"
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control30() As System.Web.UI.WebControls.TemplateField
            Dim field As New System.Web.UI.WebControls.TemplateField()
            field.ItemTemplate = New System.Web.UI.CompiledBindableTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control31), Nothing)
            field.HeaderText = ""
            Me.__BuildControl__control35(field.HeaderStyle)
            Me.__BuildControl__control36(field.ItemStyle)
            Return field
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control4(ByVal __ctrl As System.Web.UI.WebControls.DataControlFieldCollection)
            Dim indexField As System.Web.UI.WebControls.TemplateField = Me.__BuildControl__control5()
            __ctrl.Add(indexField)
            Dim refundDateField As System.Web.UI.WebControls.BoundField = Me.__BuildControl__control9()
            __ctrl.Add(refundDateField)
            Dim refundNoField As System.Web.UI.WebControls.BoundField = Me.__BuildControl__control12()
            __ctrl.Add(refundNoField)
            Dim patientIdField As System.Web.UI.WebControls.BoundField = Me.__BuildControl__control15()
            __ctrl.Add(patientIdField)
            Dim patientNameField As System.Web.UI.WebControls.TemplateField = Me.__BuildControl__control18()
            __ctrl.Add(patientNameField)
            Dim typeField As System.Web.UI.WebControls.BoundField = Me.__BuildControl__control24()
            __ctrl.Add(typeField)
            Dim amountField As System.Web.UI.WebControls.BoundField = Me.__BuildControl__control27()
            __ctrl.Add(amountField)
            Dim cancelField As System.Web.UI.WebControls.TemplateField = Me.__BuildControl__control30()
            __ctrl.Add(cancelField)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlgrdPatients() As System.Web.UI.WebControls.GridView
            Dim control As New System.Web.UI.WebControls.GridView()
            Me.grdPatients = control
            control.ApplyStyleSheetSkin(Me)
            control.ID = "grdPatients"
            control.CssClass = "CommonTable dataTable grdPatient"
            control.AllowSorting = True
            ' ShowHeaderWhenEmpty keeps the header row visible when a search returns no rows, so
            ' an empty result still shows the column layout.
            control.ShowHeaderWhenEmpty = True
            control.BorderStyle = System.Web.UI.WebControls.BorderStyle.None
            control.CellSpacing = 0
            control.CellPadding = 0
            control.AutoGenerateColumns = False
            control.GridLines = System.Web.UI.WebControls.GridLines.None
            control.Width = New System.Web.UI.WebControls.Unit(100.0R, System.Web.UI.WebControls.UnitType.Percentage)
            ' The columns go on after the grid's own properties; each column builder runs here,
            ' but the item templates only build row controls later, when the grid is data-bound.
            Me.__BuildControl__control4(control.Columns)
            Return control
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlSearchListDiv() As System.Web.UI.HtmlControls.HtmlGenericControl
            Dim control As New System.Web.UI.HtmlControls.HtmlGenericControl("div")
            Me.SearchListDiv = control
            control.TemplateControl = Me
            control.ID = "SearchListDiv"
            DirectCast(control, System.Web.UI.IAttributeAccessor).SetAttribute("style", "margin-top: 2px; height: auto; overflow: auto;")
            Dim grid As System.Web.UI.WebControls.GridView
            Dim parser As System.Web.UI.IParserAccessor = control
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                        "))
            grid = Me.__BuildControlgrdPatients()
            parser.AddParsedSubObject(grid)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                    "))
            Return control
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnpage() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim control As New System.Web.UI.HtmlControls.HtmlInputHidden()
            Me.hdnpage = control
            control.TemplateControl = Me
            DirectCast(control, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            control.ID = "hdnpage"
            Return control
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhfMdule() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim control As New System.Web.UI.HtmlControls.HtmlInputHidden()
            Me.hfMdule = control
            control.TemplateControl = Me
            DirectCast(control, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            control.ID = "hfMdule"
            Return control
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control3(ByVal __ctrl As System.Web.UI.Control)
            Dim searchDiv, listDiv As System.Web.UI.HtmlControls.HtmlGenericControl
            Dim pageField, moduleField As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                <div class=""container"" style=""width: 100%; margin-top: 37px; box-sizing: border-box; height: 549px; border: 1px solid; border-color: lightgrey;"">" & vbCrLf & "                    "))
            searchDiv = Me.__BuildControlPatientSearch()
            parser.AddParsedSubObject(searchDiv)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                    <!--End of Search Div-->" & vbCrLf & "                    "))
            listDiv = Me.__BuildControlSearchListDiv()
            parser.AddParsedSubObject(listDiv)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                 "))
            pageField = Me.__BuildControlhdnpage()
            parser.AddParsedSubObject(pageField)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            "))
            moduleField = Me.__BuildControlhfMdule()
            parser.AddParsedSubObject(moduleField)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                          " & vbCrLf & "                        </div>" & vbCrLf & vbCrLf & "            "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control38() As System.Web.UI.AsyncPostBackTrigger
            Dim trigger As New System.Web.UI.AsyncPostBackTrigger()
            trigger.ControlID = "btnPatientSearch"
            trigger.EventName = "Click"
            Return trigger
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control39() As System.Web.UI.AsyncPostBackTrigger
            Dim trigger As New System.Web.UI.AsyncPostBackTrigger()
            trigger.ControlID = "btnClear"
            trigger.EventName = "ServerClick"
            Return trigger
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control37(ByVal __ctrl As System.Web.UI.UpdatePanelTriggerCollection)
            Dim searchTrigger As System.Web.UI.AsyncPostBackTrigger = Me.__BuildControl__control38()
            __ctrl.Add(searchTrigger)
            Dim clearTrigger As System.Web.UI.AsyncPostBackTrigger = Me.__BuildControl__control39()
            __ctrl.Add(clearTrigger)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlUpdatePanel1() As System.Web.UI.UpdatePanel
            Dim control As New System.Web.UI.UpdatePanel()
            Me.UpdatePanel1 = control
            control.ContentTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control3))
            control.ID = "UpdatePanel1"
            ' In Conditional mode the panel is refreshed only when one of its triggers or its own
            ' child controls posts back, or when server code calls Update on it, not on every
            ' asynchronous postback of the page.
            control.UpdateMode = System.Web.UI.UpdatePanelUpdateMode.Conditional
            Me.__BuildControl__control37(control.Triggers)
            Return control
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlfrmPatientSearch() As System.Web.UI.HtmlControls.HtmlForm
            Dim control As New System.Web.UI.HtmlControls.HtmlForm()
            Me.frmPatientSearch = control
            control.ID = "frmPatientSearch"
            Dim scriptManager As System.Web.UI.ScriptManager
            Dim progress As System.Web.UI.UpdateProgress
            Dim panel As System.Web.UI.UpdatePanel
            Dim parser As System.Web.UI.IParserAccessor = control
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "        "))
            scriptManager = Me.__BuildControlScriptManger1()
            parser.AddParsedSubObject(scriptManager)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                "))
            progress = Me.__BuildControlUpdateProgess1()
            parser.AddParsedSubObject(progress)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "        "))
            panel = Me.__BuildControlUpdatePanel1()
            parser.AddParsedSubObject(panel)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "    "))
            Return control
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As billing_labrefundsearch_aspx)
            Me.InitializeCulture()
            Dim form As System.Web.UI.HtmlControls.HtmlForm = Me.__BuildControlfrmPatientSearch()
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(form)
            ' With a render delegate set, the page draws itself through __Render__control1 instead
            ' of just rendering its children, which is how the head and body HTML get around the
            ' form.
            __ctrl.SetRenderMethodDelegate(New System.Web.UI.RenderMethod(AddressOf Me.__Render__control1))
        End Sub

        ''' <summary>
        ''' Writes the document head (style sheets, scripts, inline styles and client functions),
        ''' then the body with an inline script, then renders the form, then closes body and html.
        ''' </summary>
        Private Sub __Render__control1(ByVal __w As System.Web.UI.HtmlTextWriter, ByVal parameterContainer As System.Web.UI.Control)
            __w.Write(vbCrLf &
                vbCrLf &
                "<!DOCTYPE html>" & vbCrLf &
                "<html >" & vbCrLf &
                "<head>" & vbCrLf &
                "<title></title>" & vbCrLf &
                "    " & vbCrLf &
                "    <link href=""../../Include/css/bootstrap.min.css"" rel=""stylesheet"" />" & vbCrLf &
                "    <link href=""../../skins/AstraDefault/CssAstra.min.css"" rel=""Stylesheet""" & vbCrLf &
                "        type=""text/css"" />" & vbCrLf &
                "    <link href=""../../Include/css/font-awesome.min.css"" rel=""stylesheet"" />" & vbCrLf &
                "    <link href=""../../skins/AstraDefault/grid.css"" rel=""stylesheet"" type=""text/css"" />" & vbCrLf &
                "    <link href='../Include/jquery-ui-1.11.4.custom/jquery-ui.min.css' rel=""stylesheet"" />" & vbCrLf &
                "    " & vbCrLf &
                vbCrLf &
                "    <script src=""../Include/jquery-ui-1.11.4.custom/external/jquery/jquery.js""></script>" & vbCrLf &
                "        <script src=""../Include/jquery-ui-1.11.4.custom/jquery-ui.min.js""></script>" & vbCrLf &
                "        <script type=""text/javascript"" src=""../Include/JS/jquery.fileDownload.js""></script>" & vbCrLf &
                "        <script src=""../../Include/JS/bootstrap.min.js""></script>" & vbCrLf &
                "        <script src=""../../Include/JS/bootstrap-datepicker.js""></script>" & vbCrLf &
                "        <script src=""../../Include/JS/Common.js""></script>" & vbCrLf &
                "    " & vbCrLf &
                "    <style type=""text/css"">" & vbCrLf &
                "        a.BlackLinkmode {" & vbCrLf &
                "            font-size: 10px;" & vbCrLf &
                "        }" & vbCrLf &
                vbCrLf &
                "        a {" & vbCrLf &
                "            font-size: 10px;" & vbCrLf &
                "        }" & vbCrLf &
                vbCrLf &
                "        .divLoadStatus {" & vbCrLf &
                "            top: -30px !important;" & vbCrLf &
                "            position: fixed;" & vbCrLf &
                "            z-index: 9999999999999;" & vbCrLf &
                "            left: 40%;" & vbCrLf &
                "            padding: 10px;" & vbCrLf &
                "            margin: 10px;" & vbCrLf &
                "            display: block;" & vbCrLf &
                "            border: 2px solid gray;" & vbCrLf &
                "            border-radius: 5px;" & vbCrLf &
                "            text-align: center;" & vbCrLf &
                "            font-size: larger;" & vbCrLf &
                "            font-style: oblique;" & vbCrLf &
                "        }" & vbCrLf &
                "    </style>" & vbCrLf &
                vbCrLf &
                "    <script type=""text/javascript"">" & vbCrLf &
                vbCrLf &
                "        (function ($) {" & vbCrLf &
                "            jQuery.fn.selectText = function () {" & vbCrLf &
                "                this.find('input').each(function () {" & vbCrLf &
                "                    if ($(this).prev().length == 0 || !$(this).prev().hasClass('p_hidden')) {" & vbCrLf &
                "                        $('<p class=""p_hidden"" style=""position:absolute; top:-1000px;"">' + $(this).val() + '</p>').insertBefore($(this));" & vbCrLf &
                "                    }" & vbCrLf &
                "                });" & vbCrLf &
                "                var doc = document;" & vbCrLf &
                "                var element = this[0];" & vbCrLf &
                "                if (doc.body.createTextRange) {" & vbCrLf &
                "                    var range = document.body.createTextRange();" & vbCrLf &
                "                    range.moveToElementText(element);" & vbCrLf &
                "                    range.select();" & vbCrLf &
                "                } else if (window.getSelection) {" & vbCrLf &
                "                    var selection = window.getSelection();" & vbCrLf &
                "                    var range = document.createRange();" & vbCrLf &
                "                    range.selectNodeContents(element);" & vbCrLf &
                "                    selection.removeAllRanges();" & vbCrLf &
                "                    selection.addRange(range);" & vbCrLf &
                "                }" & vbCrLf &
                "                this.find('input').each(function () {" & vbCrLf &
                "                    $(this).prev().html($(this).val());" & vbCrLf &
                "                });" & vbCrLf &
                "            };" & vbCrLf &
                "        })(jQuery);" & vbCrLf &
                "        function ShowClose() {" & vbCrLf &
                "            $(""#btnClose"").show();" & vbCrLf &
                "        }" & vbCrLf &
                "        function HideClose() {" & vbCrLf &
                "            $(""#btnClose"").hide();" & vbCrLf &
                "        }" & vbCrLf &
                "        function pageLoad() {" & vbCrLf &
                "            if (('")
            ' Request("module") looks in the query string, form, cookies and server variables in
            ' turn; JavaScriptStringEncode escapes quotes and backslashes so the value stays
            ' inside the single-quoted script literal, and a missing value becomes an empty
            ' string.
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("module")))
            __w.Write("' == 'LR') || ('")
            ' The module value is compared to 'LR' and then 'LAR' in the browser; a request with
            ' module=LR yields 'LR' == 'LR', so pageLoad calls ShowClose, while any other value
            ' hides the close button.
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("module")))
            __w.Write("' == 'LAR')) {" & vbCrLf &
                "                ShowClose();" & vbCrLf &
                "            }" & vbCrLf &
                "            else {" & vbCrLf &
                "                HideClose();" & vbCrLf &
                "            }" & vbCrLf &
                "            $(""#hfMdule"").val('")
            ' pageLoad is called by the client script library after the first load and after every
            ' asynchronous postback, so hfMdule is given the module value again each time the
            ' panel is refreshed.
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("module")))
            __w.Write("');" & vbCrLf &
                "        }" & vbCrLf &
                vbCrLf &
                "    </script>" & vbCrLf &
                "</head>" & vbCrLf &
                "<body style=""font-size:11px;"">" & vbCrLf &
                "<script type=""text/javascript"">" & vbCrLf &
                "    if (('")
            ' This body script runs as the browser parses it, before the form below has been
            ' written, so it repeats the show-or-hide choice at once rather than waiting for
            ' pageLoad.
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("module")))
            __w.Write("' == 'LR') || ('")
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("module")))
            __w.Write("' == 'LAR')) {" & vbCrLf &
                "        ShowClose();" & vbCrLf &
                "    }" & vbCrLf &
                "    else {" & vbCrLf &
                "        HideClose();" & vbCrLf &
                "    }" & vbCrLf &
                "    $(""#hfMdule"").val('")
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("module")))
            __w.Write("');" & vbCrLf &
                "</script>" & vbCrLf &
                "    ")
            ' Controls(0) is the form added in __BuildControlTree; it is the page's only child, so
            ' rendering it writes the script manager, progress box and update panel here.
            parameterContainer.Controls(0).RenderControl(__w)
            __w.Write(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
            ' ValidateInput makes the request's input collections be checked when they are read,
            ' so a value that fails request validation raises an exception at that read, including
            ' Request("module") in the render method.
            Me.Request.ValidateInput()
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return -1101854303
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub

    End Class

End Namespace
