Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP

    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class pharmacystore_indentauthorize_aspx
        Inherits Global.PharmacyStore_IndentAuthorize
        Implements System.Web.SessionState.IRequiresSessionState

        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object
        Private Shared __fileDependencies As Object

        <DebuggerNonUserCode()>
        Public Sub New()
            Me.AppRelativeVirtualPath = "~/PharmacyStore/IndentAuthorize.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                Dim dependencies(1) As String
                dependencies(0) = "~/PharmacyStore/IndentAuthorize.aspx"
                dependencies(1) = "~/PharmacyStore/IndentAuthorize.aspx.vb"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            Me.Server.ScriptTimeout = 30000000
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As HtmlTitle
            Dim title As HtmlTitle = New HtmlTitle()
            Dim parser As IParserAccessor = CType(title, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl("Indent Authorization"))
            Return title
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As HtmlLink
            Dim link As HtmlLink = New HtmlLink()
            link.Href = "../CSS/EMRStyle.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As HtmlLink
            Dim link As HtmlLink = New HtmlLink()
            link.Href = "../CSS/EMRPatientRecord.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As HtmlLink
            Dim link As HtmlLink = New HtmlLink()
            link.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As HtmlLink
            Dim link As HtmlLink = New HtmlLink()
            link.Href = "../CSS/jquery-DT-pagination.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlHead1() As HtmlHead
            Dim head As HtmlHead = New HtmlHead("head")
            Me.Head1 = head
            head.ID = "Head1"
            Dim title As HtmlTitle = Me.__BuildControl__control2()
            Dim styleLink As HtmlLink
            Dim recordLink As HtmlLink
            Dim jqueryUiLink As HtmlLink
            Dim paginationLink As HtmlLink
            Dim parser As IParserAccessor = CType(head, IParserAccessor)
            parser.AddParsedSubObject(title)
            styleLink = Me.__BuildControl__control3()
            parser.AddParsedSubObject(styleLink)
            recordLink = Me.__BuildControl__control4()
            parser.AddParsedSubObject(recordLink)
            jqueryUiLink = Me.__BuildControl__control5()
            parser.AddParsedSubObject(jqueryUiLink)
            paginationLink = Me.__BuildControl__control6()
            parser.AddParsedSubObject(paginationLink)
            head.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__RenderHead1))
            Return head
        End Function

        Private Sub __RenderHead1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
            parameterContainer.Controls(0).RenderControl(__w)
            parameterContainer.Controls(1).RenderControl(__w)
            parameterContainer.Controls(2).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 0, 349, True)
            parameterContainer.Controls(3).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 349, 283, True)
            parameterContainer.Controls(4).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 632, 13615, True)
            __w.Write(Me.Button1.ClientID)
            __w.Write("').trigger(""click"");" & vbCrLf & "        }" & vbCrLf & vbCrLf & "        function saveclk() {" & vbCrLf & "            $('#saveBTN').attr('disabled', 'disabled');" & vbCrLf & "            $('#")
            __w.Write(Me.Button2.ClientID)
            Me.WriteUTF8ResourceString(__w, 14247, 4416, True)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlScriptManager1() As ScriptManager
            Dim manager As ScriptManager = New ScriptManager()
            Me.ScriptManager1 = manager
            manager.ID = "ScriptManager1"
            Return manager
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control7(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div class=""divNormalMessage"" style=""margin-top:7%;position: absolute;width: 88.2%;margin-left: 6%;"">" & vbCrLf & "                    Processing.. Please Wait...</div>" & vbCrLf & "            "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControldivLoadMessage() As UpdateProgress
            Dim progress As UpdateProgress = New UpdateProgress()
            Me.divLoadMessage = progress
            progress.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control7))
            progress.ID = "divLoadMessage"
            Return progress
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlconsmtntxt() As HtmlInputText
            Dim input As HtmlInputText = New HtmlInputText()
            Me.consmtntxt = input
            input.TemplateControl = Me
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            input.Value = "30"
            CType(input, IAttributeAccessor).SetAttribute("style", "width: 70%")
            input.ID = "consmtntxt"
            CType(input, IAttributeAccessor).SetAttribute("onkeypress", "return numOnly(event);")
            Return input
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtIndentNo() As HtmlInputText
            Dim input As HtmlInputText = New HtmlInputText()
            Me.txtIndentNo = input
            input.TemplateControl = Me
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            input.Value = ""
            CType(input, IAttributeAccessor).SetAttribute("style", "width:90%;")
            input.ID = "txtIndentNo"
            CType(input, IAttributeAccessor).SetAttribute("onkeypress", "return numOnly(event);")
            Return input
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlChkSearchDate() As HtmlInputCheckBox
            Dim checkBox As HtmlInputCheckBox = New HtmlInputCheckBox()
            Me.ChkSearchDate = checkBox
            checkBox.TemplateControl = Me
            CType(checkBox, IAttributeAccessor).SetAttribute("type", "checkbox")
            checkBox.ID = "ChkSearchDate"
            CType(checkBox, IAttributeAccessor).SetAttribute("style", "vertical-align: middle;")
            Return checkBox
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtFdate() As HtmlInputText
            Dim input As HtmlInputText = New HtmlInputText()
            Me.txtFdate = input
            input.TemplateControl = Me
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            input.Value = ""
            input.Disabled = True
            CType(input, IAttributeAccessor).SetAttribute("readonly", "readonly")
            CType(input, IAttributeAccessor).SetAttribute("style", "width: 95%;")
            input.ID = "txtFdate"
            CType(input, IAttributeAccessor).SetAttribute("onclick", "DateNewCal('txtFdate', '');")
            Return input
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtTodate() As HtmlInputText
            Dim input As HtmlInputText = New HtmlInputText()
            Me.txtTodate = input
            input.TemplateControl = Me
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            input.Value = ""
            input.Disabled = True
            CType(input, IAttributeAccessor).SetAttribute("readonly", "readonly")
            CType(input, IAttributeAccessor).SetAttribute("style", "width: 95%;")
            input.ID = "txtTodate"
            CType(input, IAttributeAccessor).SetAttribute("onclick", "DateNewCal('txtTodate', '');")
            Return input
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlconsmtnbtn() As HtmlInputButton
            Dim button As HtmlInputButton = New HtmlInputButton()
            Me.consmtnbtn = button
            button.TemplateControl = Me
            CType(button, IAttributeAccessor).SetAttribute("type", "button")
            button.Value = "Search"
            CType(button, IAttributeAccessor).SetAttribute("style", "width: 100px;height:30px;")
            button.ID = "consmtnbtn"
            CType(button, IAttributeAccessor).SetAttribute("class", "NewButton")
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidTotalDecimal() As HtmlInputHidden
            Dim hidden As HtmlInputHidden = New HtmlInputHidden()
            Me.hidTotalDecimal = hidden
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidTotalDecimal"
            Return hidden
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control10() As HtmlImage
            Dim image As HtmlImage = New HtmlImage()
            image.TemplateControl = Me
            image.Src = "../img/AddToList.png"
            image.ID = "ArrAdd"
            image.Alt = ""
            CType(image, IAttributeAccessor).SetAttribute("title", "Paste below")
            Return image
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control9(ByVal __ctrl As Control)
            Dim addImage As HtmlImage
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(18663, 2090, True))
            addImage = Me.__BuildControl__control10()
            parser.AddParsedSubObject(addImage)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(20753, 461, True))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control12() As DataBoundLiteralControl
            Dim literal As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                                <body>" & vbCrLf & "                                    <tr>" & vbCrLf & "                                        <td style=""text-align:right;"">" & vbCrLf & "                                            ")
            literal.SetStaticString(1, vbCrLf & "                                            ")
            AddHandler literal.DataBinding, AddressOf Me.__DataBind__control12
            Return literal
        End Function

        Public Sub __DataBind__control12(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            container = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(container.ItemIndex + 1, CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control13() As HtmlInputHidden
            Dim hidden As HtmlInputHidden = New HtmlInputHidden()
            hidden.TemplateControl = Me
            hidden.ID = "incslno"
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            AddHandler hidden.DataBinding, AddressOf Me.__DataBinding__control13
            Return hidden
        End Function

        Public Sub __DataBinding__control13(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("INC_SLNO"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control14() As HtmlInputHidden
            Dim hidden As HtmlInputHidden = New HtmlInputHidden()
            hidden.TemplateControl = Me
            hidden.ID = "itnslno"
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            AddHandler hidden.DataBinding, AddressOf Me.__DataBinding__control14
            Return hidden
        End Function

        Public Sub __DataBinding__control14(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("ITN_SLNO"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control15() As HtmlInputHidden
            Dim hidden As HtmlInputHidden = New HtmlInputHidden()
            hidden.TemplateControl = Me
            hidden.ID = "uscode"
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            AddHandler hidden.DataBinding, AddressOf Me.__DataBinding__control15
            Return hidden
        End Function

        Public Sub __DataBinding__control15(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("US_CODE"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control16() As DataBoundLiteralControl
            Dim literal As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""text-align:right;padding-right:1em;"">" & vbCrLf & "                                            ")
            literal.SetStaticString(1, vbCrLf & "                                            ")
            AddHandler literal.DataBinding, AddressOf Me.__DataBind__control16
            Return literal
        End Function

        Public Sub __DataBind__control16(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            container = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(container.DataItem("IN_NO"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control17() As HtmlInputHidden
            Dim hidden As HtmlInputHidden = New HtmlInputHidden()
            hidden.TemplateControl = Me
            hidden.ID = "innohidden"
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            AddHandler hidden.DataBinding, AddressOf Me.__DataBinding__control17
            Return hidden
        End Function

        Public Sub __DataBinding__control17(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("IN_NO"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control18() As DataBoundLiteralControl
            Dim literal As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td >" & vbCrLf & "                                         ")
            literal.SetStaticString(1, "             " & vbCrLf & "                                           " & vbCrLf & "                                            ")
            AddHandler literal.DataBinding, AddressOf Me.__DataBind__control18
            Return literal
        End Function

        Public Sub __DataBind__control18(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            container = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(If(Not IsDBNull(container.DataItem("IND_DATE")), (New Global.GenFunction()).GetDateString(CDate(container.DataItem("IND_DATE")), "dd/MM/yyyy"), ""), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control19() As HtmlInputHidden
            Dim hidden As HtmlInputHidden = New HtmlInputHidden()
            hidden.TemplateControl = Me
            hidden.ID = "apddocdatehidden"
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            AddHandler hidden.DataBinding, AddressOf Me.__DataBinding__control19
            Return hidden
        End Function

        Public Sub __DataBinding__control19(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("IND_DATE"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control20() As DataBoundLiteralControl
            Dim literal As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td >" & vbCrLf & "                                            <label class=""LblStoreItem"">")
            literal.SetStaticString(1, "</label>" & vbCrLf & "                                            ")
            AddHandler literal.DataBinding, AddressOf Me.__DataBind__control20
            Return literal
        End Function

        Public Sub __DataBind__control20(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            container = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(container.DataItem("OUC_DESC"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control21() As HtmlInputText
            Dim input As HtmlInputText = New HtmlInputText()
            input.TemplateControl = Me
            input.ID = "oucodetxt"
            CType(input, IAttributeAccessor).SetAttribute("class", "input_allocate4")
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            CType(input, IAttributeAccessor).SetAttribute("readonly", "readonly")
            CType(input, IAttributeAccessor).SetAttribute("style", "width:88%;display:none;")
            AddHandler input.DataBinding, AddressOf Me.__DataBinding__control21
            Return input
        End Function

        Public Sub __DataBinding__control21(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlInputText = CType(sender, HtmlInputText)
            container = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("OUC_DESC"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control22() As HtmlInputHidden
            Dim hidden As HtmlInputHidden = New HtmlInputHidden()
            hidden.TemplateControl = Me
            hidden.ID = "oucodehidden"
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            AddHandler hidden.DataBinding, AddressOf Me.__DataBinding__control22
            Return hidden
        End Function

        Public Sub __DataBinding__control22(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("OU_CODE"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control23() As DataBoundLiteralControl
            Dim literal As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td >" & vbCrLf & "                                            <label class=""LblStoreItem"">")
            literal.SetStaticString(1, "</label>" & vbCrLf & "                                            ")
            AddHandler literal.DataBinding, AddressOf Me.__DataBind__control23
            Return literal
        End Function

        Public Sub __DataBind__control23(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            container = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(container.DataItem("ITC_DESC"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control24() As HtmlInputText
            Dim input As HtmlInputText = New HtmlInputText()
            input.TemplateControl = Me
            input.ID = "itcodetxt"
            CType(input, IAttributeAccessor).SetAttribute("class", "input_allocate4")
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            CType(input, IAttributeAccessor).SetAttribute("readonly", "readonly")
            CType(input, IAttributeAccessor).SetAttribute("style", "display:none;")
            AddHandler input.DataBinding, AddressOf Me.__DataBinding__control24
            Return input
        End Function

        Public Sub __DataBinding__control24(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlInputText = CType(sender, HtmlInputText)
            container = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("ITC_DESC"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control25() As HtmlInputHidden
            Dim hidden As HtmlInputHidden = New HtmlInputHidden()
            hidden.TemplateControl = Me
            hidden.ID = "itcodehidden"
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            AddHandler hidden.DataBinding, AddressOf Me.__DataBinding__control25
            Return hidden
        End Function

        Public Sub __DataBinding__control25(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("IT_CODE"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control26() As DataBoundLiteralControl
            Dim literal As DataBoundLiteralControl = New DataBoundLiteralControl(3, 2)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""text-align:right;"">" & vbCrLf & "                                               ")
            literal.SetStaticString(1, vbCrLf & "                                            " & vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""text-align:right;"" >" & vbCrLf & "                                              ")
            literal.SetStaticString(2, vbCrLf & "                                            " & vbCrLf & "                                        </td>" & vbCrLf & "                                        <td >" & vbCrLf & "                                            ")
            AddHandler literal.DataBinding, AddressOf Me.__DataBind__control26
            Return literal
        End Function

        Public Sub __DataBind__control26(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            container = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(If(Not IsDBNull(Me.Eval("INN_QTY")), FormatNumber(Me.Eval("INN_QTY"), CInt(Me.hidTotalDecimal.Value), TriState.UseDefault, TriState.UseDefault, TriState.False), "0.00"), CultureInfo.CurrentCulture))
            target.SetDataBoundString(1, Convert.ToString(If(Not IsDBNull(Me.Eval("ITN_QOH")), FormatNumber(Me.Eval("ITN_QOH"), CInt(Me.hidTotalDecimal.Value), TriState.UseDefault, TriState.UseDefault, TriState.False), "0.00"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control27() As HtmlInputText
            Dim input As HtmlInputText = New HtmlInputText()
            input.TemplateControl = Me
            input.ID = "constxt"
            CType(input, IAttributeAccessor).SetAttribute("class", "input_allocate4")
            CType(input, IAttributeAccessor).SetAttribute("style", "text-align: right;width:85%;")
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            input.Value = ""
            CType(input, IAttributeAccessor).SetAttribute("readonly", "readonly")
            Return input
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control28() As HtmlInputHidden
            Dim hidden As HtmlInputHidden = New HtmlInputHidden()
            hidden.TemplateControl = Me
            hidden.ID = "conshidden"
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            AddHandler hidden.DataBinding, AddressOf Me.__DataBinding__control28
            Return hidden
        End Function

        Public Sub __DataBinding__control28(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("IT_CODE"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control29() As HtmlInputText
            Dim input As HtmlInputText = New HtmlInputText()
            input.TemplateControl = Me
            input.ID = "supltext"
            CType(input, IAttributeAccessor).SetAttribute("onfocus", "this.select()")
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            CType(input, IAttributeAccessor).SetAttribute("class", "supplr")
            CType(input, IAttributeAccessor).SetAttribute("style", "width:88%;")
            AddHandler input.DataBinding, AddressOf Me.__DataBinding__control29
            Return input
        End Function

        Public Sub __DataBinding__control29(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlInputText = CType(sender, HtmlInputText)
            container = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("SUC_NAME"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control30() As HtmlInputHidden
            Dim hidden As HtmlInputHidden = New HtmlInputHidden()
            hidden.TemplateControl = Me
            hidden.ID = "suplhidden"
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            AddHandler hidden.DataBinding, AddressOf Me.__DataBinding__control30
            Return hidden
        End Function

        Public Sub __DataBinding__control30(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("SU_CODE"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control31() As HtmlInputHidden
            Dim hidden As HtmlInputHidden = New HtmlInputHidden()
            hidden.TemplateControl = Me
            hidden.ID = "suplbeforehidden"
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            AddHandler hidden.DataBinding, AddressOf Me.__DataBinding__control31
            Return hidden
        End Function

        Public Sub __DataBinding__control31(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("SU_CODE"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control32() As HtmlInputText
            Dim input As HtmlInputText = New HtmlInputText()
            input.TemplateControl = Me
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            input.Value = ""
            CType(input, IAttributeAccessor).SetAttribute("onfocus", "this.select()")
            input.ID = "authoritytxt"
            CType(input, IAttributeAccessor).SetAttribute("style", "border-left: 3px solid red;width:88%;")
            CType(input, IAttributeAccessor).SetAttribute("class", "authrty")
            CType(input, IAttributeAccessor).SetAttribute("autocomplete", "off")
            Return input
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control33() As HtmlInputHidden
            Dim hidden As HtmlInputHidden = New HtmlInputHidden()
            hidden.TemplateControl = Me
            hidden.ID = "authorityhidden"
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.Value = ""
            Return hidden
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control34() As HtmlInputCheckBox
            Dim checkBox As HtmlInputCheckBox = New HtmlInputCheckBox()
            checkBox.TemplateControl = Me
            CType(checkBox, IAttributeAccessor).SetAttribute("type", "checkbox")
            checkBox.ID = "closechk"
            CType(checkBox, IAttributeAccessor).SetAttribute("class", "closechk")
            Return checkBox
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control11(ByVal __ctrl As Control)
            Dim serialLiteral As DataBoundLiteralControl = Me.__BuildControl__control12()
            Dim ouDescText As HtmlInputText
            Dim ouCodeHidden As HtmlInputHidden
            Dim itemDescLiteral As DataBoundLiteralControl
            Dim itemDescText As HtmlInputText
            Dim itemCodeHidden As HtmlInputHidden
            Dim quantityLiteral As DataBoundLiteralControl
            Dim consumptionText As HtmlInputText
            Dim consumptionItem As HtmlInputHidden
            Dim supplierText As HtmlInputText
            Dim supplierHidden As HtmlInputHidden
            Dim incSlnoHidden As HtmlInputHidden
            Dim supplierBeforeHidden As HtmlInputHidden
            Dim authorityText As HtmlInputText
            Dim authorityHidden As HtmlInputHidden
            Dim closeCheck As HtmlInputCheckBox
            Dim itnSlnoHidden As HtmlInputHidden
            Dim usCodeHidden As HtmlInputHidden
            Dim indentNoLiteral As DataBoundLiteralControl
            Dim indentNoHidden As HtmlInputHidden
            Dim indentDateLiteral As DataBoundLiteralControl
            Dim indentDateHidden As HtmlInputHidden
            Dim ouDescLiteral As DataBoundLiteralControl
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(serialLiteral)
            incSlnoHidden = Me.__BuildControl__control13()
            parser.AddParsedSubObject(incSlnoHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            itnSlnoHidden = Me.__BuildControl__control14()
            parser.AddParsedSubObject(itnSlnoHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            usCodeHidden = Me.__BuildControl__control15()
            parser.AddParsedSubObject(usCodeHidden)
            indentNoLiteral = Me.__BuildControl__control16()
            parser.AddParsedSubObject(indentNoLiteral)
            indentNoHidden = Me.__BuildControl__control17()
            parser.AddParsedSubObject(indentNoHidden)
            indentDateLiteral = Me.__BuildControl__control18()
            parser.AddParsedSubObject(indentDateLiteral)
            indentDateHidden = Me.__BuildControl__control19()
            parser.AddParsedSubObject(indentDateHidden)
            ouDescLiteral = Me.__BuildControl__control20()
            parser.AddParsedSubObject(ouDescLiteral)
            ouDescText = Me.__BuildControl__control21()
            parser.AddParsedSubObject(ouDescText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            ouCodeHidden = Me.__BuildControl__control22()
            parser.AddParsedSubObject(ouCodeHidden)
            itemDescLiteral = Me.__BuildControl__control23()
            parser.AddParsedSubObject(itemDescLiteral)
            itemDescText = Me.__BuildControl__control24()
            parser.AddParsedSubObject(itemDescText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            itemCodeHidden = Me.__BuildControl__control25()
            parser.AddParsedSubObject(itemCodeHidden)
            quantityLiteral = Me.__BuildControl__control26()
            parser.AddParsedSubObject(quantityLiteral)
            consumptionText = Me.__BuildControl__control27()
            parser.AddParsedSubObject(consumptionText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            consumptionItem = Me.__BuildControl__control28()
            parser.AddParsedSubObject(consumptionItem)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td >" & vbCrLf & "                                            "))
            supplierText = Me.__BuildControl__control29()
            parser.AddParsedSubObject(supplierText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            supplierHidden = Me.__BuildControl__control30()
            parser.AddParsedSubObject(supplierHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            supplierBeforeHidden = Me.__BuildControl__control31()
            parser.AddParsedSubObject(supplierBeforeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td >" & vbCrLf & "                                            "))
            authorityText = Me.__BuildControl__control32()
            parser.AddParsedSubObject(authorityText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            authorityHidden = Me.__BuildControl__control33()
            parser.AddParsedSubObject(authorityHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td >" & vbCrLf & "                                            "))
            closeCheck = Me.__BuildControl__control34()
            parser.AddParsedSubObject(closeCheck)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                    </tr>" & vbCrLf & "                                </body>" & vbCrLf & "                            "))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control35(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </table>" & vbCrLf & "                            "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlrptIndentAuthorize() As Repeater
            Dim repeater As Repeater = New Repeater()
            Me.rptIndentAuthorize = repeater
            repeater.TemplateControl = Me
            repeater.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control9))
            repeater.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control11))
            repeater.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control35))
            repeater.ID = "rptIndentAuthorize"
            Return repeater
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlButton1() As Button
            Dim button As Button = New Button()
            Me.Button1 = button
            button.TemplateControl = Me
            button.ApplyStyleSheetSkin(Me)
            button.ID = "Button1"
            button.Text = ""
            button.CssClass = "hide"
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlButton2() As Button
            Dim button As Button = New Button()
            Me.Button2 = button
            button.TemplateControl = Me
            button.ApplyStyleSheetSkin(Me)
            button.ID = "Button2"
            button.Text = ""
            button.CssClass = "hide"
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control8(ByVal __ctrl As Control)
            Dim constantInput As HtmlInputText
            Dim saveTrigger As Button
            Dim indentNoInput As HtmlInputText
            Dim searchDateCheck As HtmlInputCheckBox
            Dim fromDateInput As HtmlInputText
            Dim toDateInput As HtmlInputText
            Dim searchButton As HtmlInputButton
            Dim totalDecimalHidden As HtmlInputHidden
            Dim indentRepeater As Repeater
            Dim searchTrigger As Button
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(21214, 724, True))
            constantInput = Me.__BuildControlconsmtntxt()
            parser.AddParsedSubObject(constantInput)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            </td>" & vbCrLf & "            <td>" & vbCrLf & "            Indent#" & vbCrLf & "            </td>" & vbCrLf & "            <td style=""width:13%;"">" & vbCrLf & "              "))
            indentNoInput = Me.__BuildControltxtIndentNo()
            parser.AddParsedSubObject(indentNoInput)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            </td>" & vbCrLf & "            <td style=""text-align:right"">" & vbCrLf & "            Date Wise search" & vbCrLf & "              "))
            searchDateCheck = Me.__BuildControlChkSearchDate()
            parser.AddParsedSubObject(searchDateCheck)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(21938, 257, True))
            fromDateInput = Me.__BuildControltxtFdate()
            parser.AddParsedSubObject(fromDateInput)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                      " & vbCrLf & "                        </td>" & vbCrLf & "                        <td>" & vbCrLf & "                        To date" & vbCrLf & "                        </td>" & vbCrLf & "                        <td>" & vbCrLf & "                        "))
            toDateInput = Me.__BuildControltxtTodate()
            parser.AddParsedSubObject(toDateInput)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(22195, 273, True))
            searchButton = Me.__BuildControlconsmtnbtn()
            parser.AddParsedSubObject(searchButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </td>" & vbCrLf & "            </tr>" & vbCrLf & "            </table>" & vbCrLf & "            </div>" & vbCrLf & "            <div id=""div2""  style=""color: Black;margin-top:2px;padding:2px;"" >" & vbCrLf & "                "))
            totalDecimalHidden = Me.__BuildControlhidTotalDecimal()
            parser.AddParsedSubObject(totalDecimalHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                " & vbCrLf & "                        "))
            indentRepeater = Me.__BuildControlrptIndentAuthorize()
            parser.AddParsedSubObject(indentRepeater)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(22468, 813, True))
            searchTrigger = Me.__BuildControlButton1()
            parser.AddParsedSubObject(searchTrigger)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            saveTrigger = Me.__BuildControlButton2()
            parser.AddParsedSubObject(saveTrigger)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            " & vbCrLf & "                        </div>" & vbCrLf & "                    "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdatePanel1() As UpdatePanel
            Dim panel As UpdatePanel = New UpdatePanel()
            Me.UpdatePanel1 = panel
            panel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control8))
            panel.ID = "UpdatePanel1"
            Return panel
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlform1() As HtmlForm
            Dim form As HtmlForm = New HtmlForm()
            Me.form1 = form
            form.ID = "form1"
            Dim manager As ScriptManager
            Dim progress As UpdateProgress
            Dim panel As UpdatePanel
            Dim parser As IParserAccessor = CType(form, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <div>" & vbCrLf & "         "))
            manager = Me.__BuildControlScriptManager1()
            parser.AddParsedSubObject(manager)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            progress = Me.__BuildControldivLoadMessage()
            parser.AddParsedSubObject(progress)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            panel = Me.__BuildControlUpdatePanel1()
            parser.AddParsedSubObject(panel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            " & vbCrLf & "    </div>" & vbCrLf & "    "))
            Return form
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As pharmacystore_indentauthorize_aspx)
            Me.InitializeCulture()
            Dim head As HtmlHead
            Dim form As HtmlForm
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            head = Me.__BuildControlHead1()
            parser.AddParsedSubObject(head)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
            form = Me.__BuildControlform1()
            parser.AddParsedSubObject(form)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
            Me.Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return 2007902404
        End Function

        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
