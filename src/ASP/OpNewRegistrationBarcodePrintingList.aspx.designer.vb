Imports System.Globalization
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    Public Class mrd_opnewregistrationbarcodeprintinglist_aspx
        Inherits Global.MRD_OpNewRegistrationBarcodePrintingList
        Implements System.Web.SessionState.IRequiresSessionState

        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object
        Private Shared __fileDependencies As Object

        <DebuggerNonUserCode()>
        Public Sub New()
            Me.AppRelativeVirtualPath = "~/MRD/OpNewRegistrationBarcodePrintingList.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                Dim dependencies(1) As String
                dependencies(0) = "~/MRD/OpNewRegistrationBarcodePrintingList.aspx"
                dependencies(1) = "~/MRD/OpNewRegistrationBarcodePrintingList.aspx.vb"
                __fileDependencies = GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
            Get
                Return False
            End Get
        End Property

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As HtmlTitle
            Dim title As New HtmlTitle()
            Dim parser As IParserAccessor = title
            parser.AddParsedSubObject(New LiteralControl("New Registration Barcode Printing List"))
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
            link.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            Return link
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "../css/EMRPatientRecord.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As HtmlHead
            Dim head As New HtmlHead("head")
            Dim title As HtmlTitle = __BuildControl__control3()
            Dim parser As IParserAccessor = head
            parser.AddParsedSubObject(title)
            Dim link1 As HtmlLink = __BuildControl__control4()
            parser.AddParsedSubObject(link1)
            Dim link2 As HtmlLink = __BuildControl__control5()
            parser.AddParsedSubObject(link2)
            Dim link3 As HtmlLink = __BuildControl__control6()
            parser.AddParsedSubObject(link3)
            head.SetRenderMethodDelegate(New RenderMethod(AddressOf __Render__control2))
            Return head
        End Function

        Private Sub __Render__control2(__w As HtmlTextWriter, parameterContainer As Control)
            parameterContainer.Controls(0).RenderControl(__w)
            parameterContainer.Controls(1).RenderControl(__w)
            parameterContainer.Controls(2).RenderControl(__w)
            parameterContainer.Controls(3).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 0, 1124, True)
            __w.Write(DateTime.Now.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture))
            __w.Write("');" & vbCrLf & "            $('#txtTo').val('")
            __w.Write(DateTime.Now.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture))
            Me.WriteUTF8ResourceString(__w, 1124, 9948, True)
            __w.Write(Session("HoCode"))
            Me.WriteUTF8ResourceString(__w, 11072, 1999, True)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlScriptManager1() As ScriptManager
            Dim manager As New ScriptManager()
            ScriptManager1 = manager
            manager.ID = "ScriptManager1"
            Return manager
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control7(__ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <div class=""divLoadStatus"" style=""top: 40px"">" & vbCrLf & "                Working...Please Wait...</div>" & vbCrLf & "        "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlupdateProgress1() As UpdateProgress
            Dim progress As New UpdateProgress()
            updateProgress1 = progress
            progress.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control7))
            progress.ID = "updateProgress1"
            Return progress
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlOptNewReg() As HtmlInputRadioButton
            Dim radio As New HtmlInputRadioButton()
            OptNewReg = radio
            CType(radio, IAttributeAccessor).SetAttribute("type", "radio")
            radio.Checked = True
            radio.Name = "OptNewReg"
            radio.ID = "OptNewReg"
            CType(radio, IAttributeAccessor).SetAttribute("style", "margin-left: 10px")
            Return radio
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlOPtVisit() As HtmlInputRadioButton
            Dim radio As New HtmlInputRadioButton()
            OPtVisit = radio
            CType(radio, IAttributeAccessor).SetAttribute("type", "radio")
            radio.Name = "OptNewReg"
            radio.ID = "OPtVisit"
            Return radio
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlChkDate() As HtmlInputCheckBox
            Dim check As New HtmlInputCheckBox()
            ChkDate = check
            CType(check, IAttributeAccessor).SetAttribute("type", "checkbox")
            check.Name = "ChkDate"
            check.ID = "ChkDate"
            check.Checked = True
            CType(check, IAttributeAccessor).SetAttribute("style", "margin-top: 7px; position: absolute; display: none;")
            Return check
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllbldate() As HtmlGenericControl
            Dim label As New HtmlGenericControl("label")
            lbldate = label
            label.ID = "lbldate"
            CType(label, IAttributeAccessor).SetAttribute("style", "font-weight: bold; margin-left: 21px;")
            Dim parser As IParserAccessor = label
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            From Date" & vbCrLf & "                        "))
            Return label
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtFrom() As HtmlInputText
            Dim text As New HtmlInputText()
            txtFrom = text
            text.Name = "txtFrom"
            CType(text, IAttributeAccessor).SetAttribute("type", "text")
            text.ID = "txtFrom"
            text.MaxLength = 10
            CType(text, IAttributeAccessor).SetAttribute("placeholder", "dd/mm/yyyy")
            CType(text, IAttributeAccessor).SetAttribute("style", "margin-top: 3px; width: 68px;")
            CType(text, IAttributeAccessor).SetAttribute("readonly", "readonly")
            Return text
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlLabel1() As HtmlGenericControl
            Dim label As New HtmlGenericControl("label")
            Label1 = label
            label.ID = "Label1"
            CType(label, IAttributeAccessor).SetAttribute("style", "font-weight: bold; margin-left: 20px;")
            Dim parser As IParserAccessor = label
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            To Date" & vbCrLf & "                        "))
            Return label
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtTo() As HtmlInputText
            Dim text As New HtmlInputText()
            txtTo = text
            text.Name = "txtTo"
            CType(text, IAttributeAccessor).SetAttribute("type", "text")
            text.ID = "txtTo"
            text.MaxLength = 10
            CType(text, IAttributeAccessor).SetAttribute("placeholder", "dd/mm/yyyy")
            CType(text, IAttributeAccessor).SetAttribute("style", "margin-top: 3px; width: 68px;")
            CType(text, IAttributeAccessor).SetAttribute("readonly", "readonly")
            Return text
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlLabel4() As HtmlGenericControl
            Dim label As New HtmlGenericControl("label")
            Label4 = label
            label.ID = "Label4"
            CType(label, IAttributeAccessor).SetAttribute("style", "font-weight: bold; margin-left: 20px;")
            Dim parser As IParserAccessor = label
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            Patient ID " & vbCrLf & "                        "))
            Return label
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtVisitptno() As HtmlInputText
            Dim text As New HtmlInputText()
            txtVisitptno = text
            CType(text, IAttributeAccessor).SetAttribute("type", "text")
            text.ID = "txtVisitptno"
            CType(text, IAttributeAccessor).SetAttribute("class", "clrtxt")
            text.MaxLength = 10
            Return text
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnShow() As Button
            Dim button As New Button()
            btnShow = button
            button.ApplyStyleSheetSkin(Me)
            button.ID = "btnShow"
            button.CssClass = "NewButton"
            button.AccessKey = "H"
            button.ToolTip = "Click to show printing list"
            button.Text = "Show [Alt+H]"
            CType(button, IAttributeAccessor).SetAttribute("Style", "margin-left: 13px; width: 89px; margin-bottom: 2px;")
            button.UseSubmitBehavior = False
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control9(__ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(13071, 2972, True))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control11() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(3, 2)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                                    <tr class=""RwData"">" & vbCrLf & "                                        <td class=""tblRwIndx"" style=""width: 2%"">" & vbCrLf & "                                            ")
            literal.SetStaticString(1, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 6%; text-align: left;white-space:normal;word-break: break-word;"">" & vbCrLf & "                                            <div>" & vbCrLf & "                                                ")
            literal.SetStaticString(2, vbCrLf & "                                            </div>" & vbCrLf & "                                            ")
            AddHandler literal.DataBinding, AddressOf __DataBinding__control11
            Return literal
        End Function

        Public Sub __DataBinding__control11(sender As Object, e As EventArgs)
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim item As RepeaterItem = CType(literal.BindingContainer, RepeaterItem)
            literal.SetDataBoundString(0, Convert.ToString(item.ItemIndex + 1, CultureInfo.CurrentCulture))
            literal.SetDataBoundString(1, HttpUtility.HtmlEncode(Convert.ToString(item.DataItem("pt_no"), CultureInfo.CurrentCulture)))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control12() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdnPtNo"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control12
            Return hidden
        End Function

        Public Sub __DataBinding__control12(sender As Object, e As EventArgs)
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim item As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
            hidden.Value = Convert.ToString(item.DataItem("pt_no"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control13() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdnPtInsured"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control13
            Return hidden
        End Function

        Public Sub __DataBinding__control13(sender As Object, e As EventArgs)
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim item As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
            hidden.Value = Convert.ToString(item.DataItem("pt_no"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control14() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(15, 14)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 10%; text-align: left;white-space:normal;word-break: break-word;"">" & vbCrLf & "                                            <div>" & vbCrLf & "                                                ")
            literal.SetStaticString(1, vbCrLf & "                                            </div>" & vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 5%;white-space:normal;word-break: break-word;"">" & vbCrLf & "                                            <div>" & vbCrLf & "                                                ")
            literal.SetStaticString(2, vbCrLf & "                                            </div>" & vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 7%;"">" & vbCrLf & "                                            <div>" & vbCrLf & "                                                ")
            literal.SetStaticString(3, vbCrLf & "                                            </div>" & vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 5%;"">" & vbCrLf & "                                            <div>" & vbCrLf & "                                                ")
            literal.SetStaticString(4, vbCrLf & "                                            </div>" & vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 6%; text-align: left;"">" & vbCrLf & "                                            <div>" & vbCrLf & "                                                ")
            literal.SetStaticString(5, vbCrLf & "                                            </div>" & vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 10%; text-align: left;white-space:normal;word-break: break-word;"">" & vbCrLf & "                                            <div>" & vbCrLf & "                                             ")
            literal.SetStaticString(6, vbCrLf & "                                            </div>" & vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 7%; text-align: left;white-space:normal;word-break: break-word;"">" & vbCrLf & "                                            <div>" & vbCrLf & "                                                ")
            literal.SetStaticString(7, vbCrLf & "                                            </div>" & vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 5%;text-align:center"">" & vbCrLf & "                                            <div>" & vbCrLf & "                                                ")
            literal.SetStaticString(8, vbCrLf & "                                            </div>" & vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 8%; text-align: center"">" & vbCrLf & "                                            <div>" & vbCrLf & "                                                ")
            literal.SetStaticString(9, vbCrLf & "                                            </div>" & vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 7%; text-align: left;white-space:normal;word-break: break-word;"">" & vbCrLf & "                                            <div>" & vbCrLf & "                                                ")
            literal.SetStaticString(10, vbCrLf & "                                            </div>" & vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 7%; text-align: center"">" & vbCrLf & "                                            <div>" & vbCrLf & "                                                <img src='")
            literal.SetStaticString(11, "'" & vbCrLf & "                                                    title='")
            literal.SetStaticString(12, "'" & vbCrLf & "                                                   class=""NewButton ClsBarcode"" style=""cursor: pointer;margin-top:0px;padding:2px;""   />" & vbCrLf & "                                            </div>" & vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""display: none;"">" & vbCrLf & "                                            ")
            literal.SetStaticString(13, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""display: none;"">" & vbCrLf & "                                            ")
            literal.SetStaticString(14, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 9%; text-align: center"">" & vbCrLf & "                                            <img id=""ImgCardPrint"" src=""../Img/CardPrint.png"" title=""Click to Print Registration Card""" & vbCrLf & "                                                class=""NewButton ClsCardPrint"" style=""cursor: pointer;margin-top:0px;padding:2px;"" />" & vbCrLf & "                                        </td>" & vbCrLf & "                                         <td style=""width: 9%; text-align: center"">" & vbCrLf & "                                            <img id=""Img2"" src=""../Img/Letters.png"" title=""Click to Print Patient Record""" & vbCrLf & "                                                class=""NewButton ClsPatientRecord"" style=""cursor: pointer;margin-top:0px;padding:2px;"" />" & vbCrLf & "                                        </td>" & vbCrLf & "                                    </tr>" & vbCrLf & "                                ")
            AddHandler literal.DataBinding, AddressOf __DataBinding__control14
            Return literal
        End Function

        Public Sub __DataBinding__control14(sender As Object, e As EventArgs)
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim item As RepeaterItem = CType(literal.BindingContainer, RepeaterItem)
            literal.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(item.DataItem("ptName"), CultureInfo.CurrentCulture)))
            literal.SetDataBoundString(1, HttpUtility.HtmlEncode(Convert.ToString(item.DataItem("ptSex"), CultureInfo.CurrentCulture)))
            literal.SetDataBoundString(2, HttpUtility.HtmlEncode(Convert.ToString(item.DataItem("ptAge"), CultureInfo.CurrentCulture)))
            literal.SetDataBoundString(3, Convert.ToString(CDate(item.DataItem("VSD_DATE")).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture), CultureInfo.CurrentCulture))
            literal.SetDataBoundString(4, Convert.ToString(CDate(item.DataItem("ptd_date")).ToString("hh:mm:ss tt", CultureInfo.InvariantCulture), CultureInfo.CurrentCulture))
            literal.SetDataBoundString(5, HttpUtility.HtmlEncode(Convert.ToString(IIf(IsDBNull(item.DataItem("doc_name")), "", "Dr." & item.DataItem("doc_name")), CultureInfo.CurrentCulture)))
            literal.SetDataBoundString(6, HttpUtility.HtmlEncode(Convert.ToString(item.DataItem("SessionDesc"), CultureInfo.CurrentCulture)))
            literal.SetDataBoundString(7, HttpUtility.HtmlEncode(Convert.ToString(item.DataItem("VSN_TOKEN"), CultureInfo.CurrentCulture)))
            literal.SetDataBoundString(8, HttpUtility.HtmlEncode(Convert.ToString(item.DataItem("ptc_recordprint"), CultureInfo.CurrentCulture)))
            literal.SetDataBoundString(9, HttpUtility.HtmlEncode(Convert.ToString(item.DataItem("CounterDesc"), CultureInfo.CurrentCulture)))
            literal.SetDataBoundString(10, Convert.ToString(IIf(item.DataItem("barcode_printed") = "Y", "../Img/Afterprint-icon.png", "../Img/Barcode-icon.png"), CultureInfo.CurrentCulture))
            literal.SetDataBoundString(11, Convert.ToString(IIf(item.DataItem("barcode_printed") = "Y", "Already Printed", "Click to Print Patient label"), CultureInfo.CurrentCulture))
            literal.SetDataBoundString(12, HttpUtility.HtmlEncode(Convert.ToString(item.DataItem("vsc_slno"), CultureInfo.CurrentCulture)))
            literal.SetDataBoundString(13, HttpUtility.HtmlEncode(Convert.ToString(item.DataItem("do_code"), CultureInfo.CurrentCulture)))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control10(__ctrl As Control)
            Dim rowStart As DataBoundLiteralControl = __BuildControl__control11()
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(rowStart)
            Dim ptNoHidden As HtmlInputHidden = __BuildControl__control12()
            parser.AddParsedSubObject(ptNoHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Dim insuredHidden As HtmlInputHidden = __BuildControl__control13()
            parser.AddParsedSubObject(insuredHidden)
            Dim rowRest As DataBoundLiteralControl = __BuildControl__control14()
            parser.AddParsedSubObject(rowRest)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control15(__ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </tbody> </table>" & vbCrLf & "                                "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlRptrpatientlist() As Repeater
            Dim list As New Repeater()
            Rptrpatientlist = list
            list.TemplateControl = Me
            list.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control9))
            list.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control10))
            list.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control15))
            list.ID = "Rptrpatientlist"
            Return list
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtptno() As HtmlInputText
            Dim text As New HtmlInputText()
            txtptno = text
            text.TemplateControl = Me
            CType(text, IAttributeAccessor).SetAttribute("type", "text")
            text.ID = "txtptno"
            CType(text, IAttributeAccessor).SetAttribute("class", "clrtxt")
            text.MaxLength = 10
            CType(text, IAttributeAccessor).SetAttribute("style", "width: 40%;")
            Return text
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtname() As HtmlInputText
            Dim text As New HtmlInputText()
            txtname = text
            text.TemplateControl = Me
            CType(text, IAttributeAccessor).SetAttribute("type", "text")
            text.ID = "txtname"
            CType(text, IAttributeAccessor).SetAttribute("class", "clrtxt")
            CType(text, IAttributeAccessor).SetAttribute("style", "width: 80%;")
            Return text
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtins() As HtmlInputText
            Dim text As New HtmlInputText()
            txtins = text
            text.TemplateControl = Me
            CType(text, IAttributeAccessor).SetAttribute("type", "text")
            text.ID = "txtins"
            CType(text, IAttributeAccessor).SetAttribute("class", "clrtxt")
            CType(text, IAttributeAccessor).SetAttribute("style", "width: 80%;")
            Return text
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdninsno() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hdninsno = hidden
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdninsno"
            Return hidden
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnPtsearch() As HtmlInputButton
            Dim button As New HtmlInputButton()
            btnPtsearch = button
            button.TemplateControl = Me
            CType(button, IAttributeAccessor).SetAttribute("type", "button")
            button.ID = "btnPtsearch"
            button.Value = "ser"
            CType(button, IAttributeAccessor).SetAttribute("style", "display: none;")
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDivINSLst() As HtmlGenericControl
            Dim div As New HtmlGenericControl("div")
            DivINSLst = div
            div.TemplateControl = Me
            div.ID = "DivINSLst"
            CType(div, IAttributeAccessor).SetAttribute("style", "display: none;border:1px solid lightgrey;box-sizing:border-box;overflow:auto")
            CType(div, IAttributeAccessor).SetAttribute("class", "LGBorder LGShadow")
            Dim parser As IParserAccessor = div
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Return div
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control8(__ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <div id=""DivPatLst"" style=""width: 100%;height:100%;box-sizing:border-box"">" & vbCrLf & "                            "))
            Dim list As Repeater = __BuildControlRptrpatientlist()
            parser.AddParsedSubObject(list)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(16043, 2355, True))
            Dim ptNoText As HtmlInputText = __BuildControltxtptno()
            parser.AddParsedSubObject(ptNoText)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(18398, 522, True))
            Dim nameText As HtmlInputText = __BuildControltxtname()
            parser.AddParsedSubObject(nameText)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(18920, 521, True))
            Dim insText As HtmlInputText = __BuildControltxtins()
            parser.AddParsedSubObject(insText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Dim insNoHidden As HtmlInputHidden = __BuildControlhdninsno()
            parser.AddParsedSubObject(insNoHidden)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(19441, 2176, True))
            Dim searchButton As HtmlInputButton = __BuildControlbtnPtsearch()
            parser.AddParsedSubObject(searchButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                    </tr>" & vbCrLf & "                                </table>" & vbCrLf & "                            </div>" & vbCrLf & "                        </div>" & vbCrLf & "                       " & vbCrLf & "                         "))
            Dim insListDiv As HtmlGenericControl = __BuildControlDivINSLst()
            parser.AddParsedSubObject(insListDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control17() As AsyncPostBackTrigger
            Dim trigger As New AsyncPostBackTrigger()
            trigger.ControlID = "btnShow"
            trigger.EventName = "Click"
            Return trigger
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control18() As AsyncPostBackTrigger
            Dim trigger As New AsyncPostBackTrigger()
            trigger.ControlID = "btnRefresh"
            trigger.EventName = "ServerClick"
            Return trigger
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control16(__ctrl As UpdatePanelTriggerCollection)
            Dim showTrigger As AsyncPostBackTrigger = __BuildControl__control17()
            __ctrl.Add(showTrigger)
            Dim refreshTrigger As AsyncPostBackTrigger = __BuildControl__control18()
            __ctrl.Add(refreshTrigger)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdatePanel1() As UpdatePanel
            Dim panel As New UpdatePanel()
            UpdatePanel1 = panel
            panel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control8))
            panel.ID = "UpdatePanel1"
            TryCast(CObj(panel), IAttributeAccessor)?.SetAttribute("style", "width: 100%;height: 93%;box-sizing: border-box;")
            __BuildControl__control16(panel.Triggers)
            Return panel
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnRefresh() As HtmlInputButton
            Dim button As New HtmlInputButton()
            btnRefresh = button
            CType(button, IAttributeAccessor).SetAttribute("type", "button")
            button.ID = "btnRefresh"
            CType(button, IAttributeAccessor).SetAttribute("class", "NewButton")
            CType(button, IAttributeAccessor).SetAttribute("title", "Click to refresh")
            button.Value = "Refresh"
            CType(button, IAttributeAccessor).SetAttribute("style", "width:90px;")
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnwindowClose() As Button
            Dim button As New Button()
            btnwindowClose = button
            button.ApplyStyleSheetSkin(Me)
            button.ID = "btnwindowClose"
            button.CssClass = "NewButton"
            button.ToolTip = "Click to close"
            button.AccessKey = "O"
            button.Text = "Close [Alt+O]"
            CType(button, IAttributeAccessor).SetAttribute("Style", "margin-right: 40px;width:90px;")
            button.UseSubmitBehavior = False
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlform1() As HtmlForm
            Dim form As New HtmlForm()
            form1 = form
            form.ID = "form1"
            Dim parser As IParserAccessor = form
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(21617, 535, True))
            Dim manager As ScriptManager = __BuildControlScriptManager1()
            parser.AddParsedSubObject(manager)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            Dim progress As UpdateProgress = __BuildControlupdateProgress1()
            parser.AddParsedSubObject(progress)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(22152, 540, True))
            Dim newRegRadio As HtmlInputRadioButton = __BuildControlOptNewReg()
            parser.AddParsedSubObject(newRegRadio)
            parser.AddParsedSubObject(New LiteralControl("<label" & vbCrLf & "                            for=""OptNewReg"" id=""Label2"" style=""font-weight: bold; cursor: pointer;"">" & vbCrLf & "                            Today's new registration</label>" & vbCrLf & "                        "))
            Dim visitRadio As HtmlInputRadioButton = __BuildControlOPtVisit()
            parser.AddParsedSubObject(visitRadio)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(22692, 325, True))
            Dim dateCheck As HtmlInputCheckBox = __BuildControlChkDate()
            parser.AddParsedSubObject(dateCheck)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <label id=""lblDate"" class=""DateChecked"" style=""margin-left: 16px; font-weight: bold; cursor: pointer; border: 1px solid; padding: 3px;"" for=""ChkDate"">Date wise</label>" & vbCrLf & "                        "))
            Dim fromLabel As HtmlGenericControl = __BuildControllbldate()
            parser.AddParsedSubObject(fromLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim fromText As HtmlInputText = __BuildControltxtFrom()
            parser.AddParsedSubObject(fromText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim toLabel As HtmlGenericControl = __BuildControlLabel1()
            parser.AddParsedSubObject(toLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim toText As HtmlInputText = __BuildControltxtTo()
            parser.AddParsedSubObject(toText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim patientLabel As HtmlGenericControl = __BuildControlLabel4()
            parser.AddParsedSubObject(patientLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim visitPtNoText As HtmlInputText = __BuildControltxtVisitptno()
            parser.AddParsedSubObject(visitPtNoText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim showButton As Button = __BuildControlbtnShow()
            parser.AddParsedSubObject(showButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </div>" & vbCrLf & "                </div>" & vbCrLf & "                "))
            Dim panel As UpdatePanel = __BuildControlUpdatePanel1()
            parser.AddParsedSubObject(panel)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(23017, 698, True))
            Dim refreshButton As HtmlInputButton = __BuildControlbtnRefresh()
            parser.AddParsedSubObject(refreshButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <input type=""button"" id=""btDPrint"" class=""NewButton"" value=""Dup.Print"" style=""display: none;"" />" & vbCrLf & "        "))
            Dim closeButton As Button = __BuildControlbtnwindowClose()
            parser.AddParsedSubObject(closeButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    </div>" & vbCrLf & "      <div id=""CallingPage"" style=""display: none"">" & vbCrLf & "            <iframe id=""CallingPageDiv1"" style=""width: 700px; height: 600px; border: 0px; display: none"">" & vbCrLf & "            </iframe>" & vbCrLf & "        </div>" & vbCrLf & "    "))
            Return form
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(__ctrl As mrd_opnewregistrationbarcodeprintinglist_aspx)
            InitializeCulture()
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            Dim head As HtmlHead = __BuildControl__control2()
            parser.AddParsedSubObject(head)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
            Dim form As HtmlForm = __BuildControlform1()
            parser.AddParsedSubObject(form)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            __BuildControlTree(Me)
            AddWrappedFileDependencies(__fileDependencies)
            Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return 915024963
        End Function

        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
