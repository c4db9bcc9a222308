Option Explicit On

Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP

    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class radiology_radiologyappointmentlist_aspx
        Inherits Global.Radiology_RadiologyAppointmentList
        Implements System.Web.SessionState.IRequiresSessionState

        Private Shared __initialized As Boolean

        Private Shared __fileDependencies As Object

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/Radiology/RadiologyAppointmentList.aspx"
            If Not radiology_radiologyappointmentlist_aspx.__initialized Then
                Dim dependencies(1) As String
                dependencies(0) = "~/Radiology/RadiologyAppointmentList.aspx"
                dependencies(1) = "~/Radiology/RadiologyAppointmentList.aspx.vb"
                radiology_radiologyappointmentlist_aspx.__fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                radiology_radiologyappointmentlist_aspx.__initialized = True
            End If
            Me.Server.ScriptTimeout = 30000000
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As HtmlTitle
            Dim ctrl As New HtmlTitle()
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As HtmlLink
            Dim ctrl As New HtmlLink()
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "shortcut icon")
            ctrl.Href = "../Img/favicon.ico"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As HtmlLink
            Dim ctrl As New HtmlLink()
            ctrl.Href = "../css/EMRStyle.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As HtmlLink
            Dim ctrl As New HtmlLink()
            ctrl.Href = "../CSS/EMRPatientRecord.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As HtmlLink
            Dim ctrl As New HtmlLink()
            ctrl.Href = "../css/NSStyle.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control8() As HtmlLink
            Dim ctrl As New HtmlLink()
            ctrl.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control9() As HtmlLink
            Dim ctrl As New HtmlLink()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            ctrl.Href = "../css/basic.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("media", "screen")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control10() As HtmlLink
            Dim ctrl As New HtmlLink()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "Stylesheet")
            ctrl.Href = "../CSS/bluestyle.css"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control11() As HtmlLink
            Dim ctrl As New HtmlLink()
            ctrl.Href = "../CSS/StyleForms.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As HtmlHead
            Dim ctrl As New HtmlHead("head")
            Dim title As HtmlTitle = Me.__BuildControl__control3()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(title)
            Dim favicon As HtmlLink = Me.__BuildControl__control4()
            parser.AddParsedSubObject(favicon)
            Dim emrStyle As HtmlLink = Me.__BuildControl__control5()
            parser.AddParsedSubObject(emrStyle)
            Dim patientRecordStyle As HtmlLink = Me.__BuildControl__control6()
            parser.AddParsedSubObject(patientRecordStyle)
            Dim nsStyle As HtmlLink = Me.__BuildControl__control7()
            parser.AddParsedSubObject(nsStyle)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <script type=""text/javascript"" src=""../jqueryui/js/jquery-1.9.0.js""></script>" & vbCrLf & "    <script type=""text/javascript"" src=""../jqueryui/js/jquery-ui-1.10.0.custom.js""></script>" & vbCrLf & "    "))
            Dim jqueryUiStyle As HtmlLink = Me.__BuildControl__control8()
            parser.AddParsedSubObject(jqueryUiStyle)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <script type=""text/javascript"" src=""../jqueryui/js/jquery.dataTables.js""></script>" & vbCrLf & "    <script type=""text/javascript"" src=""../jqueryui/js/date.js""></script>" & vbCrLf & "    "))
            Dim basicStyle As HtmlLink = Me.__BuildControl__control9()
            parser.AddParsedSubObject(basicStyle)
            Dim blueStyle As HtmlLink = Me.__BuildControl__control10()
            parser.AddParsedSubObject(blueStyle)
            Dim formsStyle As HtmlLink = Me.__BuildControl__control11()
            parser.AddParsedSubObject(formsStyle)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <script type=""text/javascript"" src=""RadiologyAppointmentList.js""></script>" & vbCrLf))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlscripmanager1() As ScriptManager
            Dim ctrl As New ScriptManager()
            Me.scripmanager1 = ctrl
            ctrl.ID = "scripmanager1"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control12(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <div class=""divLoadStatus"">" & vbCrLf & "                Processing.. Please Wait...</div>" & vbCrLf & "        "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControldivLoadMessage() As UpdateProgress
            Dim ctrl As New UpdateProgress()
            Me.divLoadMessage = ctrl
            ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control12))
            ctrl.ID = "divLoadMessage"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlcmbMachine() As DropDownList
            Dim ctrl As New DropDownList()
            Me.cmbMachine = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "cmbMachine"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width: 40%;")
            ctrl.AutoPostBack = True
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlcmbRadiologist() As DropDownList
            Dim ctrl As New DropDownList()
            Me.cmbRadiologist = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "cmbRadiologist"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width: 40%;")
            ctrl.AutoPostBack = True
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbtnShowDate() As HtmlInputButton
            Dim ctrl As New HtmlInputButton()
            Me.btnShowDate = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            ctrl.ID = "btnShowDate"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-size: 12px; width: 50%;" & vbCrLf & "                            color: #2779aa; vertical-align: bottom;")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtSelectedDate() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.txtSelectedDate = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "txtSelectedDate"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control14(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                <table border=""0"" cellpadding=""0"" cellspacing=""0"" style=""margin-top: 3px; background: #ffffff;""" &
                vbCrLf & "                                    class=""ContentTable3-Linematrix"" width=""100%"">" &
                vbCrLf & "                                    <thead>" &
                vbCrLf & "                                        <tr>" &
                vbCrLf & "                                            <th style=""width: 3%;"">" &
                vbCrLf & "                                                SNo" &
                vbCrLf & "                                            </th>" &
                vbCrLf & "                                            <th style=""width: 5%;"">" &
                vbCrLf & "                                            </th>" &
                vbCrLf & "                                            <th style=""width: 10%;"">" &
                vbCrLf & "                                                PT.NO" &
                vbCrLf & "                                            </th>" &
                vbCrLf & "                                            <th style=""width: 10%;"">" &
                vbCrLf & "                                                Patient Name" &
                vbCrLf & "                                            </th>" &
                vbCrLf & "                                            <th style=""width: 10%;"">" &
                vbCrLf & "                                                Mobile" &
                vbCrLf & "                                            </th>" &
                vbCrLf & "                                            <th style=""width: 25%;"">" &
                vbCrLf & "                                                Procedure" &
                vbCrLf & "                                            </th>" &
                vbCrLf & "                                            <th style=""width: 10%;"">" &
                vbCrLf & "                                                Machines" &
                vbCrLf & "                                            </th>" &
                vbCrLf & "                                            <th style=""width: 12%;"">" &
                vbCrLf & "                                                Radiologist" &
                vbCrLf & "                                            </th>" &
                vbCrLf & "                                            <th style=""width: 10%;"">" &
                vbCrLf & "                                                Time" &
                vbCrLf & "                                            </th>" &
                vbCrLf & "                                            " &
                vbCrLf & "                                            <th style=""width: 5%;"">" &
                vbCrLf & "                                            </th>" &
                vbCrLf & "                                            <th style=""width: 5%;"">" &
                vbCrLf & "                                            </th>" &
                vbCrLf & "                                        </tr>" &
                vbCrLf & "                                    </thead>" &
                vbCrLf & "                            "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control16() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                <tr>" & vbCrLf & "                                    <td style=""width: 3%;"">" & vbCrLf & "                                        ")
            ctrl.SetStaticString(1, vbCrLf & "                                        ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control16
            Return ctrl
        End Function

        Public Sub __DataBind__control16(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, System.Convert.ToString(container.ItemIndex + 1, CultureInfo.CurrentCulture))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control17() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidbkslno"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control17
            Return ctrl
        End Function

        Public Sub __DataBinding__control17(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(container.DataItem("BK_SLNO"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control18() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidTime"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control18
            Return ctrl
        End Function

        Public Sub __DataBinding__control18(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(New Global.GenFunction().GetDateString(CDate(container.DataItem("BOOK_FRMTIME")), "HH:mm"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control19() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidEqup"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control19
            Return ctrl
        End Function

        Public Sub __DataBinding__control19(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(container.DataItem("EQ_NAME"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control20() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidPriority"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control20
            Return ctrl
        End Function

        Public Sub __DataBinding__control20(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(container.DataItem("Rbc_Priority"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control21() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(10, 9)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 10%;"">" & vbCrLf & "                                        ")
            ctrl.SetStaticString(1, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 10%;"">" & vbCrLf & "                                        ")
            ctrl.SetStaticString(2, vbCrLf & "                                        ")
            ctrl.SetStaticString(3, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 10%;"">" & vbCrLf & "                                        ")
            ctrl.SetStaticString(4, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 25%;"">" & vbCrLf & "                                        ")
            ctrl.SetStaticString(5, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 10%;"">" & vbCrLf & "                                        ")
            ctrl.SetStaticString(6, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 12%;"">" & vbCrLf & "                                        ")
            ctrl.SetStaticString(7, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 10%;"">" & vbCrLf & "                                        ")
            ctrl.SetStaticString(8, vbCrLf & "                                    </td>" & vbCrLf & "                                    " & vbCrLf & "                                    <td style=""width: 5%;"">" & vbCrLf & "                                        ")
            ctrl.SetStaticString(9, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 5%;"">" & vbCrLf & "                                        ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control21
            Return ctrl
        End Function

        Public Sub __DataBind__control21(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("PT_NO"), CultureInfo.CurrentCulture)))
            target.SetDataBoundString(1, System.Convert.ToString(IIf(IsDBNull(container.DataItem("PTC_PATIENTIMAGENAME")), "<img src='../img/nophoto.png'  style='width:20px;vertical-align: bottom;' />", "<img src='" & System.Web.HttpUtility.HtmlAttributeEncode(System.Convert.ToString(container.DataItem("PtImgPAth"), CultureInfo.CurrentCulture)) & "/PatientPhoto/" & System.Web.HttpUtility.HtmlAttributeEncode(System.Convert.ToString(container.DataItem("PTC_PATIENTIMAGENAME"), CultureInfo.CurrentCulture)) & "' style='width:20px;vertical-align: bottom;'/>"), CultureInfo.CurrentCulture))
            target.SetDataBoundString(2, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("PTC_NAME"), CultureInfo.CurrentCulture)))
            target.SetDataBoundString(3, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("PTC_MOBILE"), CultureInfo.CurrentCulture)))
            target.SetDataBoundString(4, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("PDC_DESC"), CultureInfo.CurrentCulture)))
            target.SetDataBoundString(5, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("EQ_NAME"), CultureInfo.CurrentCulture)))
            target.SetDataBoundString(6, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("DOC_NAME"), CultureInfo.CurrentCulture)))
            target.SetDataBoundString(7, System.Convert.ToString(New Global.GenFunction().GetDateString(CDate(container.DataItem("BOOK_FRMTIME")), "HH:mm"), CultureInfo.CurrentCulture))
            target.SetDataBoundString(8, System.Convert.ToString(IIf(container.DataItem("BilledStatus") = "N", "", "<img src='../img/Billed.png'  style='width:20px;vertical-align: bottom;'  title='Billed' />"), CultureInfo.CurrentCulture))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control22() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            ctrl.ID = "btnArrive"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 35%; margin-top: 2px;")
            CType(ctrl, IAttributeAccessor).SetAttribute("title", "Mark as Arrived")
            CType(ctrl, IAttributeAccessor).SetAttribute("onclick", "MarkArrival(this);")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            <img src=""../img/Arrived.png"" alt="""" width=""18"" style=""margin-right: 20px;"" />" & vbCrLf & "                                        "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control23() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 5%;"">" & vbCrLf & "                                        ")
            ctrl.SetStaticString(1, vbCrLf & "                                    </td>" & vbCrLf & "                                </tr>" & vbCrLf & "                            ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control23
            Return ctrl
        End Function

        Public Sub __DataBind__control23(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, System.Convert.ToString(IIf(container.DataItem("Rbc_Priority") = "H", "<img src='../img/Priority03.png'  style='width:20px;vertical-align: bottom;'  title='High Priority' />", ""), CultureInfo.CurrentCulture))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control15(ByVal __ctrl As Control)
            Dim indexLiteral As DataBoundLiteralControl = Me.__BuildControl__control16()
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(indexLiteral)
            Dim bookingSlno As HtmlInputHidden = Me.__BuildControl__control17()
            parser.AddParsedSubObject(bookingSlno)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Dim bookingTime As HtmlInputHidden = Me.__BuildControl__control18()
            parser.AddParsedSubObject(bookingTime)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Dim equipment As HtmlInputHidden = Me.__BuildControl__control19()
            parser.AddParsedSubObject(equipment)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Dim priority As HtmlInputHidden = Me.__BuildControl__control20()
            parser.AddParsedSubObject(priority)
            Dim rowLiteral As DataBoundLiteralControl = Me.__BuildControl__control21()
            parser.AddParsedSubObject(rowLiteral)
            Dim arriveButton As HtmlGenericControl = Me.__BuildControl__control22()
            parser.AddParsedSubObject(arriveButton)
            Dim priorityLiteral As DataBoundLiteralControl = Me.__BuildControl__control23()
            parser.AddParsedSubObject(priorityLiteral)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control24(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </tbody> </table>" & vbCrLf & "                            "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlrptWaitingList() As Repeater
            Dim ctrl As New Repeater()
            Me.rptWaitingList = ctrl
            ctrl.TemplateControl = Me
            ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control14))
            ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control15))
            ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control24))
            ctrl.ID = "rptWaitingList"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control26() As HtmlTableCell
            Dim ctrl As New HtmlTableCell("th")
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 5%;")
            ctrl.ID = "tdheadBtn"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Tdcallpatient")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control25(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                <table border=""0"" cellpadding=""0"" cellspacing=""0"" style=""margin-top: 3px; background: #ffffff;""" &
                vbCrLf & "                                    class=""ContentTable3-Linematrix"" width=""100%"">" &
                vbCrLf & "                                    <thead>" &
                vbCrLf & "                                        <tr>" &
                vbCrLf & "                                            <th style=""width: 5%;"">" &
                vbCrLf & "                                            </th>" &
                vbCrLf & "                                            <th th style=""width: 5%;"">" &
                vbCrLf & "                                            </th>" &
                vbCrLf & "                                            <th style=""width: 10%;"">" &
                vbCrLf & "                                                PT.NO" &
                vbCrLf & "                                            </th>" &
                vbCrLf & "                                            <th style=""width: 10%;"">" &
                vbCrLf & "                                                Patient Name" &
                vbCrLf & "                                            </th>" &
                vbCrLf & "                                            <th style=""width: 10%;"">" &
                vbCrLf & "                                                Mobile" &
                vbCrLf & "                                            </th>" &
                vbCrLf & "                                            <th style=""width: 20%"">" &
                vbCrLf & "                                                Procedure" &
                vbCrLf & "                                            </th>" &
                vbCrLf & "                                            <th style=""width: 10%;"">" &
                vbCrLf & "                                                Machines" &
                vbCrLf & "                                            </th>" &
                vbCrLf & "                                            <th style=""width: 10%;"">" &
                vbCrLf & "                                                Radiologist" &
                vbCrLf & "                                            </th>" &
                vbCrLf & "                                            <th style=""width: 10%;"">" &
                vbCrLf & "                                                Time" &
                vbCrLf & "                                            </th>" &
                vbCrLf & "                                            <th style=""width: 7%;"">" &
                vbCrLf & "                                            </th>" &
                vbCrLf & "                                            "))
            Dim headButtonCell As HtmlTableCell = Me.__BuildControl__control26()
            parser.AddParsedSubObject(headButtonCell)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            <th style=""width: 5%;"">" & vbCrLf & "                                            </th>" & vbCrLf & "                                        </tr>" & vbCrLf & "                                    </thead>" & vbCrLf & "                            "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control28() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                <tr>" & vbCrLf & "                                    <td style=""width: 3%;"">" & vbCrLf & "                                        ")
            ctrl.SetStaticString(1, vbCrLf & "                                        ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control28
            Return ctrl
        End Function

        Public Sub __DataBind__control28(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, System.Convert.ToString(container.ItemIndex + 1, CultureInfo.CurrentCulture))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control29() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidAbkslno"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control29
            Return ctrl
        End Function

        Public Sub __DataBinding__control29(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(container.DataItem("BK_SLNO"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control30() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 10%;"">" & vbCrLf & "                                        ")
            ctrl.SetStaticString(1, vbCrLf & "                                        ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control30
            Return ctrl
        End Function

        Public Sub __DataBind__control30(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("PT_NO"), CultureInfo.CurrentCulture)))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control31() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidPtno"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control31
            Return ctrl
        End Function

        Public Sub __DataBinding__control31(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(container.DataItem("PT_NO"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control32() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "HidEqCode"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control32
            Return ctrl
        End Function

        Public Sub __DataBinding__control32(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(container.DataItem("EQ_CODE"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control33() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidPtName"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control33
            Return ctrl
        End Function

        Public Sub __DataBinding__control33(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(container.DataItem("PTC_NAME"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control34() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(12, 11)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 10%;"">" & vbCrLf & "                                        ")
            ctrl.SetStaticString(1, vbCrLf & "                                        ")
            ctrl.SetStaticString(2, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 10%;"">" & vbCrLf & "                                        ")
            ctrl.SetStaticString(3, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 20%"">" & vbCrLf & "                                        ")
            ctrl.SetStaticString(4, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 10%;"">" & vbCrLf & "                                        ")
            ctrl.SetStaticString(5, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 10%;"">" & vbCrLf & "                                        ")
            ctrl.SetStaticString(6, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 10%;"">" & vbCrLf & "                                        ")
            ctrl.SetStaticString(7, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 7%;"">" & vbCrLf & "                                        ")
            ctrl.SetStaticString(8, vbCrLf & "                                        ")
            ctrl.SetStaticString(9, vbCrLf & "                                        ")
            ctrl.SetStaticString(10, vbCrLf & "                                        ")
            ctrl.SetStaticString(11, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 5%;"">" & vbCrLf & "                                        ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control34
            Return ctrl
        End Function

        Public Sub __DataBind__control34(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, System.Convert.ToString(IIf(IsDBNull(container.DataItem("PTC_PATIENTIMAGENAME")), "<img src='../img/nophoto.png'  style='width:20px;vertical-align: bottom;' />", "<img src='" & System.Web.HttpUtility.HtmlAttributeEncode(System.Convert.ToString(container.DataItem("PtImgPAth"), CultureInfo.CurrentCulture)) & "/PatientPhoto/" & System.Web.HttpUtility.HtmlAttributeEncode(System.Convert.ToString(container.DataItem("PTC_PATIENTIMAGENAME"), CultureInfo.CurrentCulture)) & "' style='width:20px;vertical-align: bottom;'/>"), CultureInfo.CurrentCulture))
            target.SetDataBoundString(1, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("PTC_NAME"), CultureInfo.CurrentCulture)))
            target.SetDataBoundString(2, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("PTC_MOBILE"), CultureInfo.CurrentCulture)))
            target.SetDataBoundString(3, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("PDC_DESC"), CultureInfo.CurrentCulture)))
            target.SetDataBoundString(4, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("EQ_NAME"), CultureInfo.CurrentCulture)))
            target.SetDataBoundString(5, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("DOC_NAME"), CultureInfo.CurrentCulture)))
            target.SetDataBoundString(6, System.Convert.ToString(New Global.GenFunction().GetDateString(CDate(container.DataItem("BOOK_FRMTIME")), "HH:mm"), CultureInfo.CurrentCulture))
            target.SetDataBoundString(7, System.Convert.ToString(IIf(container.DataItem("BOOK_STATUS") = "A", "<div class='Legend' title='Arrived'><img src='../img/Arrived.png' border='0' class='Arrived' title='Patient Arrived'style='float: none;'></div>", ""), CultureInfo.CurrentCulture))
            target.SetDataBoundString(8, System.Convert.ToString(IIf(container.DataItem("BOOK_STATUS") = "C", "<div class='Legend Completed' title='Completed'>Completed</div>", ""), CultureInfo.CurrentCulture))
            target.SetDataBoundString(9, System.Convert.ToString(IIf(container.DataItem("EMERGENCY_MARK") = "Y", "<div class='Legend' title='Emergency'><img src='../img/emergency.png' border='0' class='' title='Emergency 'style='float: none;'></div>", ""), CultureInfo.CurrentCulture))
            target.SetDataBoundString(10, System.Convert.ToString(IIf(container.DataItem("PTC_CONFIRM") = "Y", "<div class='Legend' title='Confirmed'><img src='../img/confirm.png' border='0' class='Confirmed' title='Confirmed'style='float: none;'></div>", ""), CultureInfo.CurrentCulture))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control35() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            ctrl.ID = "btnUnmarkarrive"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 30%; padding: 5px; margin: 2px;" & vbCrLf & "                                            margin-left: 9px;")
            CType(ctrl, IAttributeAccessor).SetAttribute("title", "Unmark Arrived")
            CType(ctrl, IAttributeAccessor).SetAttribute("onclick", "UnMarkArrival(this);")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            X"))
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control35
            Return ctrl
        End Function

        Public Sub __DataBinding__control35(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlGenericControl = CType(sender, HtmlGenericControl)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Visible = CBool(IIf(container.DataItem("BOOK_STATUS") = "C", "false", "true"))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control37() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidToken"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control37
            Return ctrl
        End Function

        Public Sub __DataBinding__control37(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(container.DataItem("RDN_TOKEN"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control38() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            ctrl.ID = "btnCallPat"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 30%; padding: 5px; margin: 2px;" & vbCrLf & "                                            margin-left: 9px;")
            CType(ctrl, IAttributeAccessor).SetAttribute("title", "Call Patient")
            CType(ctrl, IAttributeAccessor).SetAttribute("onclick", "CallPatient(this);")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            Call"))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control36() As HtmlTableCell
            Dim ctrl As New HtmlTableCell("td")
            ctrl.TemplateControl = Me
            ctrl.ID = "tdItemBtn"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 5%;")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Tdcallpatient")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        " & vbCrLf & "                                        "))
            Dim token As HtmlInputHidden = Me.__BuildControl__control37()
            parser.AddParsedSubObject(token)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Dim callButton As HtmlGenericControl = Me.__BuildControl__control38()
            parser.AddParsedSubObject(callButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control39() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                    <td style=""width: 5%;"">" & vbCrLf & "                                        ")
            ctrl.SetStaticString(1, vbCrLf & "                                    </td>" & vbCrLf & "                                </tr>" & vbCrLf & "                            ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control39
            Return ctrl
        End Function

        Public Sub __DataBind__control39(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, System.Convert.ToString(IIf(container.DataItem("Rbc_Priority") = "H", "<img src='../img/Priority03.png'  style='width:20px;vertical-align: bottom;'  title='High Priority' />", ""), CultureInfo.CurrentCulture))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control27(ByVal __ctrl As Control)
            Dim indexLiteral As DataBoundLiteralControl = Me.__BuildControl__control28()
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(indexLiteral)
            Dim bookingSlno As HtmlInputHidden = Me.__BuildControl__control29()
            parser.AddParsedSubObject(bookingSlno)
            Dim patientNoLiteral As DataBoundLiteralControl = Me.__BuildControl__control30()
            parser.AddParsedSubObject(patientNoLiteral)
            Dim patientNo As HtmlInputHidden = Me.__BuildControl__control31()
            parser.AddParsedSubObject(patientNo)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Dim equipmentCode As HtmlInputHidden = Me.__BuildControl__control32()
            parser.AddParsedSubObject(equipmentCode)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Dim patientName As HtmlInputHidden = Me.__BuildControl__control33()
            parser.AddParsedSubObject(patientName)
            Dim rowLiteral As DataBoundLiteralControl = Me.__BuildControl__control34()
            parser.AddParsedSubObject(rowLiteral)
            Dim unmarkButton As HtmlGenericControl = Me.__BuildControl__control35()
            parser.AddParsedSubObject(unmarkButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    "))
            Dim callCell As HtmlTableCell = Me.__BuildControl__control36()
            parser.AddParsedSubObject(callCell)
            Dim priorityLiteral As DataBoundLiteralControl = Me.__BuildControl__control39()
            parser.AddParsedSubObject(priorityLiteral)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control40(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </table>" & vbCrLf & "                            "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlrptArrived() As Repeater
            Dim ctrl As New Repeater()
            Me.rptArrived = ctrl
            ctrl.TemplateControl = Me
            ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control25))
            ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control27))
            ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control40))
            ctrl.ID = "rptArrived"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhidimgpath() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hidimgpath = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidimgpath"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhidcallpatient() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hidcallpatient = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidcallpatient"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbtnrefresh() As HtmlInputButton
            Dim ctrl As New HtmlInputButton()
            Me.btnrefresh = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            ctrl.ID = "btnrefresh"
            ctrl.Value = "btndummy"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbtnunmarkArrival() As HtmlInputButton
            Dim ctrl As New HtmlInputButton()
            Me.btnunmarkArrival = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            ctrl.ID = "btnunmarkArrival"
            ctrl.Value = "btndummy"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhidMbkslno() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hidMbkslno = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidMbkslno"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhidCurDay() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hidCurDay = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidCurDay"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control13(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <div id=""ResultScreen"" style=""margin-left: 3px"">" & vbCrLf & "                <div style=""padding: 2px; height: 30px; width: 60%; float: left; display: none;"">" & vbCrLf & "                        "))
            Dim machineList As DropDownList = Me.__BuildControlcmbMachine()
            parser.AddParsedSubObject(machineList)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        Radiologist" & vbCrLf & "                        "))
            Dim radiologistList As DropDownList = Me.__BuildControlcmbRadiologist()
            parser.AddParsedSubObject(radiologistList)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim showDateButton As HtmlInputButton = Me.__BuildControlbtnShowDate()
            parser.AddParsedSubObject(showDateButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <img class=""NewButton"" id=""btnNextDate"" title=""Next"" src=""../img/Right.png"" style=""vertical-align: bottom;"">" & vbCrLf & "                        "))
            Dim selectedDate As HtmlInputHidden = Me.__BuildControltxtSelectedDate()
            parser.AddParsedSubObject(selectedDate)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </div>" &
                vbCrLf & "                <div style=""float: left; width: 49%"">" &
                vbCrLf & "                    <div class=""PanelCaption"">" &
                vbCrLf & "                        Waiting" &
                vbCrLf & "                    </div>" &
                vbCrLf & "                    <div style=""height: 350px; overflow-y: scroll; border: 1px solid blue"">" &
                vbCrLf & "                        "))
            Dim waitingList As Repeater = Me.__BuildControlrptWaitingList()
            parser.AddParsedSubObject(waitingList)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </div>" &
                vbCrLf & "                </div>" &
                vbCrLf & "                <div style=""float: left; width: 49%"">" &
                vbCrLf & "                    <div class=""PanelCaption"">" &
                vbCrLf & "                        Arrived" &
                vbCrLf & "                    </div>" &
                vbCrLf & "                    <div style=""height: 350px; overflow-y: scroll; border: 1px solid blue"">" &
                vbCrLf & "                        "))
            Dim arrivedList As Repeater = Me.__BuildControlrptArrived()
            parser.AddParsedSubObject(arrivedList)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </div>" & vbCrLf & "                </div>" & vbCrLf & "                "))
            Dim imagePath As HtmlInputHidden = Me.__BuildControlhidimgpath()
            parser.AddParsedSubObject(imagePath)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Dim callPatient As HtmlInputHidden = Me.__BuildControlhidcallpatient()
            parser.AddParsedSubObject(callPatient)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Dim refreshButton As HtmlInputButton = Me.__BuildControlbtnrefresh()
            parser.AddParsedSubObject(refreshButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Dim unmarkArrivalButton As HtmlInputButton = Me.__BuildControlbtnunmarkArrival()
            parser.AddParsedSubObject(unmarkArrivalButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Dim markedSlno As HtmlInputHidden = Me.__BuildControlhidMbkslno()
            parser.AddParsedSubObject(markedSlno)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Dim currentDay As HtmlInputHidden = Me.__BuildControlhidCurDay()
            parser.AddParsedSubObject(currentDay)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div id=""divConfirmation"" title=""Confirm"" style=""display: none"">" & vbCrLf & "                    <p>" & vbCrLf & "                        <b>Are You Sure to Cancel?</b>" & vbCrLf & "                    </p>" & vbCrLf & "                </div>" & vbCrLf & "            </div>" & vbCrLf & "        "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlUpdParameter() As UpdatePanel
            Dim ctrl As New UpdatePanel()
            Me.UpdParameter = ctrl
            ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control13))
            ctrl.ID = "UpdParameter"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlform1() As HtmlForm
            Dim ctrl As New HtmlForm()
            Me.form1 = ctrl
            ctrl.ID = "form1"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            Dim scriptManager As ScriptManager = Me.__BuildControlscripmanager1()
            parser.AddParsedSubObject(scriptManager)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    " & vbCrLf & "    "))
            Dim loadMessage As UpdateProgress = Me.__BuildControldivLoadMessage()
            parser.AddParsedSubObject(loadMessage)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    " & vbCrLf & "    "))
            Dim parameterPanel As UpdatePanel = Me.__BuildControlUpdParameter()
            parser.AddParsedSubObject(parameterPanel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As radiology_radiologyappointmentlist_aspx)
            Me.InitializeCulture()
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            Dim head As HtmlHead = Me.__BuildControl__control2()
            parser.AddParsedSubObject(head)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
            Dim form As HtmlForm = Me.__BuildControlform1()
            parser.AddParsedSubObject(form)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(radiology_radiologyappointmentlist_aspx.__fileDependencies)
            Me.Request.ValidateInput()
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return -116124399
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
