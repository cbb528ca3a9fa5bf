Option Strict On
Option Explicit On


Namespace ASP
Public Class appointmentview_aspx
    Inherits Global.AppointmentView
    Implements Global.System.Web.SessionState.IRequiresSessionState

    Private Shared __initialized As Boolean

    Private Shared __stringResource As Object

    Private Shared __fileDependencies As Object

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
        MyBase.New()
        Me.AppRelativeVirtualPath = "~/AppointmentView.aspx"
        If Not __initialized Then
            __stringResource = Me.ReadStringResource()
            Dim dependencies(3) As String
            dependencies(0) = "~/AppointmentView.aspx"
            dependencies(1) = "~/AppointmentView.aspx.vb"
            dependencies(2) = "~/UIComponents/Alerts.ascx"
            dependencies(3) = "~/UIComponents/Alerts.ascx.vb"
            __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            __initialized = True
        End If
    End Sub

    Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
        Get
            Return False
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlmenuContainer() As Global.System.Web.UI.HtmlControls.HtmlGenericControl
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlGenericControl = New Global.System.Web.UI.HtmlControls.HtmlGenericControl("section")
        Me.menuContainer = __ctrl
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("class", "ac-container")
        __ctrl.ID = "menuContainer"
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "margin-top: 0px;")
        Dim __parser As Global.System.Web.UI.IParserAccessor = CType(__ctrl, Global.System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "        "))
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlScriptManager1() As Global.System.Web.UI.ScriptManager
        Dim __ctrl As Global.System.Web.UI.ScriptManager = New Global.System.Web.UI.ScriptManager()
        Me.ScriptManager1 = __ctrl
        __ctrl.ID = "ScriptManager1"
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlalert1() As Global.ASP.uicomponents_alerts_ascx
        Dim __ctrl As Global.ASP.uicomponents_alerts_ascx = New Global.ASP.uicomponents_alerts_ascx()
        Me.alert1 = __ctrl
        __ctrl.InitializeAsUserControl(Me.Page)
        __ctrl.ID = "alert1"
        __ctrl.CurrentModule = "WP"
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControllblHospital() As Global.System.Web.UI.HtmlControls.HtmlGenericControl
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlGenericControl = New Global.System.Web.UI.HtmlControls.HtmlGenericControl("h1")
        Me.lblHospital = __ctrl
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("class", "HospName")
        __ctrl.ID = "lblHospital"
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "")
        Dim __parser As Global.System.Web.UI.IParserAccessor = CType(__ctrl, Global.System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                        Hospital Name"))
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControllblHospitalAddress() As Global.System.Web.UI.HtmlControls.HtmlGenericControl
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlGenericControl = New Global.System.Web.UI.HtmlControls.HtmlGenericControl("h2")
        Me.lblHospitalAddress = __ctrl
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("class", "HospAddress")
        __ctrl.ID = "lblHospitalAddress"
        __ctrl.Visible = True
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "margin-top: 5px;")
        Dim __parser As Global.System.Web.UI.IParserAccessor = CType(__ctrl, Global.System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                        Address, City, State." & vbCrLf & "                    "))
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlhdnDocCode() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        Me.hdnDocCode = __ctrl
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnDocCode"
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlcmbClinic() As Global.System.Web.UI.WebControls.DropDownList
        Dim __ctrl As Global.System.Web.UI.WebControls.DropDownList = New Global.System.Web.UI.WebControls.DropDownList()
        Me.cmbClinic = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "cmbClinic"
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("Style", "width: 195px")
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("class", "ComboBoxStyle")
        __ctrl.AutoPostBack = True
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control2(ByVal __ctrl As Global.System.Web.UI.Control)
        Dim __ctrl1 As Global.System.Web.UI.WebControls.DropDownList
        Dim __parser As Global.System.Web.UI.IParserAccessor = CType(__ctrl, Global.System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                "))
        __ctrl1 = Me.__BuildControlcmbClinic()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                            "))
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlUpdatePanel2() As Global.System.Web.UI.UpdatePanel
        Dim __ctrl As Global.System.Web.UI.UpdatePanel = New Global.System.Web.UI.UpdatePanel()
        Me.UpdatePanel2 = __ctrl
        __ctrl.ContentTemplate = New Global.System.Web.UI.CompiledTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control2))
        __ctrl.ID = "UpdatePanel2"
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlcmbDepartment() As Global.System.Web.UI.WebControls.DropDownList
        Dim __ctrl As Global.System.Web.UI.WebControls.DropDownList = New Global.System.Web.UI.WebControls.DropDownList()
        Me.cmbDepartment = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "cmbDepartment"
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("Style", "width: 195px; margin-top: 5px;")
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("class", "ComboBoxStyle")
        __ctrl.AutoPostBack = True
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlcmbSpeciality() As Global.System.Web.UI.WebControls.DropDownList
        Dim __ctrl As Global.System.Web.UI.WebControls.DropDownList = New Global.System.Web.UI.WebControls.DropDownList()
        Me.cmbSpeciality = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "cmbSpeciality"
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("Style", "width: 195px; margin-top: 5px;")
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("class", "ComboBoxStyle")
        __ctrl.AutoPostBack = True
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlbtnselectscheduleddrs() As Global.System.Web.UI.HtmlControls.HtmlInputButton
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputButton = New Global.System.Web.UI.HtmlControls.HtmlInputButton()
        Me.btnselectscheduleddrs = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "button")
        __ctrl.Name = "btnselectscheduleddrs"
        __ctrl.Value = "Select[Alt+D]"
        __ctrl.ID = "btnselectscheduleddrs"
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("class", "NewButton")
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "display: none;")
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control3(ByVal __ctrl As Global.System.Web.UI.Control)
        Dim __ctrl1 As Global.System.Web.UI.WebControls.DropDownList
        Dim __ctrl2 As Global.System.Web.UI.HtmlControls.HtmlInputButton
        Dim __parser As Global.System.Web.UI.IParserAccessor = CType(__ctrl, Global.System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                "))
        __ctrl1 = Me.__BuildControlcmbSpeciality()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                "))
        __ctrl2 = Me.__BuildControlbtnselectscheduleddrs()
        __parser.AddParsedSubObject(__ctrl2)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                            "))
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control5() As Global.System.Web.UI.AsyncPostBackTrigger
        Dim __ctrl As Global.System.Web.UI.AsyncPostBackTrigger = New Global.System.Web.UI.AsyncPostBackTrigger()
        __ctrl.ControlID = "cmbDepartment"
        __ctrl.EventName = "SelectedIndexChanged"
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control4(ByVal __ctrl As Global.System.Web.UI.UpdatePanelTriggerCollection)
        Dim __ctrl1 As Global.System.Web.UI.AsyncPostBackTrigger = Me.__BuildControl__control5()
        __ctrl.Add(__ctrl1)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlUpdatePanel3() As Global.System.Web.UI.UpdatePanel
        Dim __ctrl As Global.System.Web.UI.UpdatePanel = New Global.System.Web.UI.UpdatePanel()
        Me.UpdatePanel3 = __ctrl
        __ctrl.ContentTemplate = New Global.System.Web.UI.CompiledTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control3))
        __ctrl.ID = "UpdatePanel3"
        Me.__BuildControl__control4(__ctrl.Triggers)
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControltxtScreenView() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        Me.txtScreenView = __ctrl
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "txtScreenView"
        __ctrl.Value = "DAY"
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControltxtAppMode() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        Me.txtAppMode = __ctrl
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "txtAppMode"
        __ctrl.Value = "TimeBased"
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlchkSelectAllDoctors() As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox = New Global.System.Web.UI.HtmlControls.HtmlInputCheckBox()
        Me.chkSelectAllDoctors = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "checkbox")
        __ctrl.ID = "chkSelectAllDoctors"
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "color: Black; vertical-align: Middle;" & vbCrLf & "                                    margin-left: 10px")
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlchkScheduledOnly() As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox = New Global.System.Web.UI.HtmlControls.HtmlInputCheckBox()
        Me.chkScheduledOnly = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "checkbox")
        __ctrl.Checked = True
        __ctrl.ID = "chkScheduledOnly"
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "color: black;" & vbCrLf & "                                    vertical-align: Middle; margin-left: 10px")
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControllblScheduledOnly() As Global.System.Web.UI.HtmlControls.HtmlGenericControl
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlGenericControl = New Global.System.Web.UI.HtmlControls.HtmlGenericControl("label")
        Me.lblScheduledOnly = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("for", "chkScheduledOnly")
        __ctrl.ID = "lblScheduledOnly"
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "color: black; font-weight: normal;" & vbCrLf & "                                    font-size: 11px; vertical-align: Middle")
        Dim __parser As Global.System.Web.UI.IParserAccessor = CType(__ctrl, Global.System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                    Scheduled Doctors Only"))
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control7(ByVal __ctrl As Global.System.Web.UI.WebControls.TableItemStyle)
        __ctrl.CssClass = "grdAltItemStyle DocRow"
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control8(ByVal __ctrl As Global.System.Web.UI.WebControls.TableItemStyle)
        __ctrl.CssClass = "grdItemStyle DocRow"
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control9(ByVal __ctrl As Global.System.Web.UI.WebControls.TableItemStyle)
        __ctrl.CssClass = "grdHeader"
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control11() As Global.System.Web.UI.WebControls.BoundColumn
        Dim __ctrl As Global.System.Web.UI.WebControls.BoundColumn = New Global.System.Web.UI.WebControls.BoundColumn()
        __ctrl.Visible = False
        __ctrl.DataField = "DoCode"
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control14() As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox = New Global.System.Web.UI.HtmlControls.HtmlInputCheckBox()
        __ctrl.TemplateControl = Me
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "checkbox")
        __ctrl.Checked = True
        __ctrl.ID = "chkDoctors"
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("class", "chkDoctors Selectable")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control14
        Return __ctrl
    End Function

    Public Sub __DataBinding__control14(ByVal sender As Object, ByVal e As Global.System.EventArgs)
        Dim dataItemContainer As Global.System.Web.UI.WebControls.DataGridItem
        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputCheckBox)
        dataItemContainer = CType(target.BindingContainer, Global.System.Web.UI.WebControls.DataGridItem)
        CType(target, Global.System.Web.UI.IAttributeAccessor).SetAttribute("data-docode", Global.System.Convert.ToString(Global.System.Web.UI.DataBinder.Eval(dataItemContainer, "DataItem.DoCode"), Global.System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control15() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        __ctrl.TemplateControl = Me
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "txtDocCode"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control15
        Return __ctrl
    End Function

    Public Sub __DataBinding__control15(ByVal sender As Object, ByVal e As Global.System.EventArgs)
        Dim dataItemContainer As Global.System.Web.UI.WebControls.DataGridItem
        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        dataItemContainer = CType(target.BindingContainer, Global.System.Web.UI.WebControls.DataGridItem)
        target.Value = Global.System.Convert.ToString(Global.System.Web.UI.DataBinder.Eval(dataItemContainer, "DataItem.DoCode"), Global.System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control13(ByVal __ctrl As Global.System.Web.UI.Control)
        Dim __ctrl1 As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox
        Dim __ctrl2 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __parser As Global.System.Web.UI.IParserAccessor = CType(__ctrl, Global.System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                                    "))
        __ctrl1 = Me.__BuildControl__control14()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                                    "))
        __ctrl2 = Me.__BuildControl__control15()
        __parser.AddParsedSubObject(__ctrl2)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                                "))
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control16(ByVal __ctrl As Global.System.Web.UI.WebControls.TableItemStyle)
        __ctrl.Width = New Global.System.Web.UI.WebControls.Unit(12.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control17(ByVal __ctrl As Global.System.Web.UI.WebControls.TableItemStyle)
        __ctrl.HorizontalAlign = Global.System.Web.UI.WebControls.HorizontalAlign.Right
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control12() As Global.System.Web.UI.WebControls.TemplateColumn
        Dim __ctrl As Global.System.Web.UI.WebControls.TemplateColumn = New Global.System.Web.UI.WebControls.TemplateColumn()
        __ctrl.ItemTemplate = New Global.System.Web.UI.CompiledTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control13))
        Me.__BuildControl__control16(__ctrl.HeaderStyle)
        Me.__BuildControl__control17(__ctrl.ItemStyle)
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control18() As Global.System.Web.UI.WebControls.BoundColumn
        Dim __ctrl As Global.System.Web.UI.WebControls.BoundColumn = New Global.System.Web.UI.WebControls.BoundColumn()
        __ctrl.DataField = "DocName"
        __ctrl.ItemStyle.CssClass = "DocName"
        __ctrl.HeaderText = "Doctor"
        __ctrl.HeaderStyle.HorizontalAlign = Global.System.Web.UI.WebControls.HorizontalAlign.Left
        __ctrl.ItemStyle.HorizontalAlign = Global.System.Web.UI.WebControls.HorizontalAlign.Left
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control10(ByVal __ctrl As Global.System.Web.UI.WebControls.DataGridColumnCollection)
        Dim __ctrl1 As Global.System.Web.UI.WebControls.BoundColumn = Me.__BuildControl__control11()
        __ctrl.Add(__ctrl1)
        Dim __ctrl2 As Global.System.Web.UI.WebControls.TemplateColumn = Me.__BuildControl__control12()
        __ctrl.Add(__ctrl2)
        Dim __ctrl3 As Global.System.Web.UI.WebControls.BoundColumn = Me.__BuildControl__control18()
        __ctrl.Add(__ctrl3)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlgrdDoctors() As Global.System.Web.UI.WebControls.DataGrid
        Dim __ctrl As Global.System.Web.UI.WebControls.DataGrid = New Global.System.Web.UI.WebControls.DataGrid()
        Me.grdDoctors = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "grdDoctors"
        __ctrl.CssClass = "grdDetails"
        __ctrl.AutoGenerateColumns = False
        __ctrl.ShowHeader = False
        __ctrl.BorderStyle = Global.System.Web.UI.WebControls.BorderStyle.None
        __ctrl.CellSpacing = 1
        Me.__BuildControl__control7(__ctrl.AlternatingItemStyle)
        Me.__BuildControl__control8(__ctrl.ItemStyle)
        Me.__BuildControl__control9(__ctrl.HeaderStyle)
        Me.__BuildControl__control10(__ctrl.Columns)
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlcmbDoctor() As Global.System.Web.UI.HtmlControls.HtmlSelect
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlSelect = New Global.System.Web.UI.HtmlControls.HtmlSelect()
        Me.cmbDoctor = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.Size = 1
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("class", "ComboBoxStyle")
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 195px")
        __ctrl.ID = "cmbDoctor"
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control6(ByVal __ctrl As Global.System.Web.UI.Control)
        Dim __ctrl1, __ctrl2 As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox
        Dim __ctrl3 As Global.System.Web.UI.HtmlControls.HtmlGenericControl
        Dim __ctrl4 As Global.System.Web.UI.WebControls.DataGrid
        Dim __ctrl5 As Global.System.Web.UI.HtmlControls.HtmlSelect
        Dim __parser As Global.System.Web.UI.IParserAccessor = CType(__ctrl, Global.System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 153, True))
        __ctrl1 = Me.__BuildControlchkSelectAllDoctors()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(153, 169, True))
        __ctrl2 = Me.__BuildControlchkScheduledOnly()
        __parser.AddParsedSubObject(__ctrl2)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                "))
        __ctrl3 = Me.__BuildControllblScheduledOnly()
        __parser.AddParsedSubObject(__ctrl3)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(322, 133, True))
        __ctrl4 = Me.__BuildControlgrdDoctors()
        __parser.AddParsedSubObject(__ctrl4)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                </div>" & vbCrLf & "                            </div>" & vbCrLf & "                            <div id=""divSingleDoctor"" style=""display: none"">" & vbCrLf & "                                "))
        __ctrl5 = Me.__BuildControlcmbDoctor()
        __parser.AddParsedSubObject(__ctrl5)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                            </div>" & vbCrLf & "                        "))
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control20() As Global.System.Web.UI.AsyncPostBackTrigger
        Dim __ctrl As Global.System.Web.UI.AsyncPostBackTrigger = New Global.System.Web.UI.AsyncPostBackTrigger()
        __ctrl.ControlID = "cmbSpeciality"
        __ctrl.EventName = "SelectedIndexChanged"
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control21() As Global.System.Web.UI.AsyncPostBackTrigger
        Dim __ctrl As Global.System.Web.UI.AsyncPostBackTrigger = New Global.System.Web.UI.AsyncPostBackTrigger()
        __ctrl.ControlID = "cmbDepartment"
        __ctrl.EventName = "SelectedIndexChanged"
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control22() As Global.System.Web.UI.AsyncPostBackTrigger
        Dim __ctrl As Global.System.Web.UI.AsyncPostBackTrigger = New Global.System.Web.UI.AsyncPostBackTrigger()
        __ctrl.ControlID = "cmbClinic"
        __ctrl.EventName = "SelectedIndexChanged"
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control19(ByVal __ctrl As Global.System.Web.UI.UpdatePanelTriggerCollection)
        Dim __ctrl1 As Global.System.Web.UI.AsyncPostBackTrigger = Me.__BuildControl__control20()
        __ctrl.Add(__ctrl1)
        Dim __ctrl2 As Global.System.Web.UI.AsyncPostBackTrigger = Me.__BuildControl__control21()
        __ctrl.Add(__ctrl2)
        Dim __ctrl3 As Global.System.Web.UI.AsyncPostBackTrigger = Me.__BuildControl__control22()
        __ctrl.Add(__ctrl3)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlUpdatePanel1() As Global.System.Web.UI.UpdatePanel
        Dim __ctrl As Global.System.Web.UI.UpdatePanel = New Global.System.Web.UI.UpdatePanel()
        Me.UpdatePanel1 = __ctrl
        __ctrl.ContentTemplate = New Global.System.Web.UI.CompiledTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control6))
        __ctrl.ID = "UpdatePanel1"
        Me.__BuildControl__control19(__ctrl.Triggers)
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControltxtSelectedDate() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        Me.txtSelectedDate = __ctrl
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "txtSelectedDate"
        __ctrl.Value = ""
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlRightDispAreaDiv() As Global.System.Web.UI.HtmlControls.HtmlGenericControl
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlGenericControl = New Global.System.Web.UI.HtmlControls.HtmlGenericControl("div")
        Me.RightDispAreaDiv = __ctrl
        __ctrl.ID = "RightDispAreaDiv"
        Dim __parser As Global.System.Web.UI.IParserAccessor = CType(__ctrl, Global.System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "            "))
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlhidCounterCode() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        Me.hidCounterCode = __ctrl
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidCounterCode"
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlhidPasteComplete() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        Me.hidPasteComplete = __ctrl
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidPasteComplete"
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlhdnreason() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        Me.hdnreason = __ctrl
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnreason"
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlhdnauthcode() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        Me.hdnauthcode = __ctrl
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnauthcode"
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlhidBkslno() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        Me.hidBkslno = __ctrl
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidBkslno"
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlhidVisitAdd() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        Me.hidVisitAdd = __ctrl
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidVisitAdd"
        __ctrl.Value = "N"
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlbtVisitCancel() As Global.System.Web.UI.HtmlControls.HtmlInputButton
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputButton = New Global.System.Web.UI.HtmlControls.HtmlInputButton()
        Me.btVisitCancel = __ctrl
        __ctrl.ID = "btVisitCancel"
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "button")
        __ctrl.Value = "button"
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "display: none;")
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControltxtReason() As Global.System.Web.UI.WebControls.TextBox
        Dim __ctrl As Global.System.Web.UI.WebControls.TextBox = New Global.System.Web.UI.WebControls.TextBox()
        Me.txtReason = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "txtReason"
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("Style", "width: 85%;")
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("class", "Mandatory")
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control24() As Global.System.Web.UI.WebControls.ListItem
        Dim __ctrl As Global.System.Web.UI.WebControls.ListItem = New Global.System.Web.UI.WebControls.ListItem()
        __ctrl.Text = "--Select--"
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control23(ByVal __ctrl As Global.System.Web.UI.WebControls.ListItemCollection)
        Dim __ctrl1 As Global.System.Web.UI.WebControls.ListItem = Me.__BuildControl__control24()
        __ctrl.Add(__ctrl1)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlddlAuthority() As Global.System.Web.UI.WebControls.DropDownList
        Dim __ctrl As Global.System.Web.UI.WebControls.DropDownList = New Global.System.Web.UI.WebControls.DropDownList()
        Me.ddlAuthority = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "ddlAuthority"
        CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("class", "chooseCombo Mandatory")
        __ctrl.Width = New Global.System.Web.UI.WebControls.Unit(88.0R, Global.System.Web.UI.WebControls.UnitType.Percentage)
        Me.__BuildControl__control23(__ctrl.Items)
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlAppForm() As Global.System.Web.UI.HtmlControls.HtmlForm
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlForm = New Global.System.Web.UI.HtmlControls.HtmlForm()
        Me.AppForm = __ctrl
        __ctrl.ID = "AppForm"
        Dim __ctrl1 As Global.System.Web.UI.ScriptManager = Me.__BuildControlScriptManager1()
        Dim __parser As Global.System.Web.UI.IParserAccessor = CType(__ctrl, Global.System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(__ctrl1)
        Dim __ctrl2 As Global.ASP.uicomponents_alerts_ascx = Me.__BuildControlalert1()
        __parser.AddParsedSubObject(__ctrl2)
        Dim __ctrl3 As Global.System.Web.UI.HtmlControls.HtmlGenericControl = Me.__BuildControllblHospital()
        __parser.AddParsedSubObject(__ctrl3)
        Dim __ctrl4 As Global.System.Web.UI.HtmlControls.HtmlGenericControl = Me.__BuildControllblHospitalAddress()
        __parser.AddParsedSubObject(__ctrl4)
        Dim __ctrl5 As Global.System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControlhdnDocCode()
        __parser.AddParsedSubObject(__ctrl5)
        Dim __ctrl6 As Global.System.Web.UI.UpdatePanel = Me.__BuildControlUpdatePanel2()
        __parser.AddParsedSubObject(__ctrl6)
        Dim __ctrl7 As Global.System.Web.UI.WebControls.DropDownList = Me.__BuildControlcmbDepartment()
        __parser.AddParsedSubObject(__ctrl7)
        Dim __ctrl8 As Global.System.Web.UI.UpdatePanel = Me.__BuildControlUpdatePanel3()
        __parser.AddParsedSubObject(__ctrl8)
        Dim __ctrl9 As Global.System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControltxtScreenView()
        __parser.AddParsedSubObject(__ctrl9)
        Dim __ctrl10 As Global.System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControltxtAppMode()
        __parser.AddParsedSubObject(__ctrl10)
        Dim __ctrl11 As Global.System.Web.UI.UpdatePanel = Me.__BuildControlUpdatePanel1()
        __parser.AddParsedSubObject(__ctrl11)
        Dim __ctrl12 As Global.System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControltxtSelectedDate()
        __parser.AddParsedSubObject(__ctrl12)
        Dim __ctrl13 As Global.System.Web.UI.HtmlControls.HtmlGenericControl = Me.__BuildControlRightDispAreaDiv()
        __parser.AddParsedSubObject(__ctrl13)
        Dim __ctrl14 As Global.System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControlhidCounterCode()
        __parser.AddParsedSubObject(__ctrl14)
        Dim __ctrl15 As Global.System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControlhidPasteComplete()
        __parser.AddParsedSubObject(__ctrl15)
        Dim __ctrl16 As Global.System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControlhdnreason()
        __parser.AddParsedSubObject(__ctrl16)
        Dim __ctrl17 As Global.System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControlhdnauthcode()
        __parser.AddParsedSubObject(__ctrl17)
        Dim __ctrl18 As Global.System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControlhidBkslno()
        __parser.AddParsedSubObject(__ctrl18)
        Dim __ctrl19 As Global.System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControlhidVisitAdd()
        __parser.AddParsedSubObject(__ctrl19)
        Dim __ctrl20 As Global.System.Web.UI.HtmlControls.HtmlInputButton = Me.__BuildControlbtVisitCancel()
        __parser.AddParsedSubObject(__ctrl20)
        Dim __ctrl21 As Global.System.Web.UI.WebControls.TextBox = Me.__BuildControltxtReason()
        __parser.AddParsedSubObject(__ctrl21)
        Dim __ctrl22 As Global.System.Web.UI.WebControls.DropDownList = Me.__BuildControlddlAuthority()
        __parser.AddParsedSubObject(__ctrl22)
        __ctrl.SetRenderMethodDelegate(New Global.System.Web.UI.RenderMethod(AddressOf Me.__RenderAppForm))
        Return __ctrl
    End Function

    Private Sub __RenderAppForm(ByVal __w As Global.System.Web.UI.HtmlTextWriter, ByVal parameterContainer As Global.System.Web.UI.Control)
        __w.Write(vbCrLf & "    ")
        parameterContainer.Controls(0).RenderControl(__w)
        __w.Write(vbCrLf & "    ")
        parameterContainer.Controls(1).RenderControl(__w)
        Me.WriteUTF8ResourceString(__w, 455, 86, True)
        __w.Write(Global.AssemblyInfo.GetProductLogo())
        __w.Write(""" style=""height: 57px; padding-left: 7px;"" border=""0"" />" & vbCrLf & "            </div>" & vbCrLf & "            <div id=""DivHospitalInfo"" style=""width: 85%; line-height: 0px !important;"">" & vbCrLf & "                <div style=""/* display: inline-block */"">" & vbCrLf & "                    ")
        parameterContainer.Controls(2).RenderControl(__w)
        __w.Write(vbCrLf & "                </div>" & vbCrLf & "                <div style=""/* display: inline-block */"">" & vbCrLf & "                    ")
        parameterContainer.Controls(3).RenderControl(__w)
        Me.WriteUTF8ResourceString(__w, 541, 138, True)
        __w.Write(StrConv(CStr(IIf(Session("UserRealName").ToString().Trim().Length > 0, Session("UserRealName"), Session("UserName"))), VbStrConv.ProperCase))
        __w.Write("</span><br />" & vbCrLf & "                        <span class=""TextNormal"">" & vbCrLf & "                            ")
        __w.Write(StrConv(CStr(Session("Designation")), VbStrConv.ProperCase))
        Me.WriteUTF8ResourceString(__w, 679, 112, True)
        __w.Write(StrConv(CStr(IIf(Session("UserRealName").ToString().Trim().Length > 0, Session("UserRealName"), Session("UserName"))), VbStrConv.ProperCase))
        __w.Write("</span>" & vbCrLf & "                ")
        parameterContainer.Controls(4).RenderControl(__w)
        Me.WriteUTF8ResourceString(__w, 791, 144, True)
        parameterContainer.Controls(5).RenderControl(__w)
        __w.Write(vbCrLf & "                    </div>" & vbCrLf & "                    <div>" & vbCrLf & "                        ")
        parameterContainer.Controls(6).RenderControl(__w)
        __w.Write(vbCrLf & "                    </div>" & vbCrLf & "                    <div>" & vbCrLf & "                        ")
        parameterContainer.Controls(7).RenderControl(__w)
        __w.Write(vbCrLf & "                    </div>" & vbCrLf & "                    ")
        parameterContainer.Controls(8).RenderControl(__w)
        __w.Write(vbCrLf & "                    ")
        parameterContainer.Controls(9).RenderControl(__w)
        __w.Write(vbCrLf & "                </div>" & vbCrLf & "                <!--End of ClinicSelDiv-->" & vbCrLf & "                <div id=""DoctorsListDiv"" style="""">" & vbCrLf & "                    ")
        parameterContainer.Controls(10).RenderControl(__w)
        __w.Write(vbCrLf & "                </div>" & vbCrLf & "                <!--Doctors List Div End -->" & vbCrLf & "                <div id=""TimeDateDiv"">" & vbCrLf & "                    <h1 id=""TimeDispDiv"" class=""TimeStyle"">" & vbCrLf & "                        ")
        __w.Write(DateTime.Now.ToString("hh:mm tt", Global.System.Globalization.CultureInfo.InvariantCulture))
        __w.Write("</h1>" & vbCrLf & "                    <h1 id=""DateDispDiv"" class=""TimeStyle"">" & vbCrLf & "                        ")
        __w.Write(DateTime.Today.ToString("ddd, dd MMM yyyy", Global.System.Globalization.CultureInfo.InvariantCulture))
        __w.Write("</h1>" & vbCrLf & "                </div>" & vbCrLf & "                <input type=""hidden"" id=""txtServerDate"" value='")
        __w.Write(DateTime.Today.ToString("dd/MM/yyyy", Global.System.Globalization.CultureInfo.InvariantCulture))
        __w.Write("' />" & vbCrLf & "                ")
        parameterContainer.Controls(11).RenderControl(__w)
        __w.Write(vbCrLf & "            </div>" & vbCrLf & "            <!--Right Display Area of Slots and Changing Contents-->" & vbCrLf & "            ")
        parameterContainer.Controls(12).RenderControl(__w)
        Me.WriteUTF8ResourceString(__w, 935, 134, True)
        parameterContainer.Controls(13).RenderControl(__w)
        __w.Write(vbCrLf & "        ")
        parameterContainer.Controls(14).RenderControl(__w)
        Me.WriteUTF8ResourceString(__w, 1069, 36, True)
        __w.Write(Global.AssemblyInfo.GetLicenseType())
        __w.Write("'>" & vbCrLf & "        <p>" & vbCrLf & "            ")
        __w.Write(Global.AssemblyInfo.GetApplicationFooterNote())
        Me.WriteUTF8ResourceString(__w, 1105, 29, True)
        parameterContainer.Controls(15).RenderControl(__w)
        __w.Write(vbCrLf & "    ")
        parameterContainer.Controls(16).RenderControl(__w)
        __w.Write(vbCrLf & "    ")
        parameterContainer.Controls(17).RenderControl(__w)
        __w.Write(vbCrLf & vbCrLf & "     ")
        parameterContainer.Controls(18).RenderControl(__w)
        __w.Write(vbCrLf & vbCrLf & "    ")
        parameterContainer.Controls(19).RenderControl(__w)
        Me.WriteUTF8ResourceString(__w, 1134, 417, True)
        parameterContainer.Controls(20).RenderControl(__w)
        __w.Write(vbCrLf & "                </td>" & vbCrLf & "            </tr>" & vbCrLf & "            <tr>" & vbCrLf & "                <td width=""20%"">" & vbCrLf & "                    Authority" & vbCrLf & "                </td>" & vbCrLf & "                <td>" & vbCrLf & "                    ")
        parameterContainer.Controls(21).RenderControl(__w)
        __w.Write(vbCrLf & "                </td>" & vbCrLf & "            </tr>" & vbCrLf & "        </table>" & vbCrLf & "    </div>" & vbCrLf & "    <div id=""divErrorMessage"" style="""">" & vbCrLf & "    </div>" & vbCrLf & "     <div id=""divSaveMessage"" style=""width: 300px;"">" & vbCrLf & "     </div>" & vbCrLf & "    ")
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControlTree(ByVal __ctrl As appointmentview_aspx)
        Me.InitializeCulture()
        Dim __ctrl1 As Global.System.Web.UI.HtmlControls.HtmlGenericControl = Me.__BuildControlmenuContainer()
        Dim __ctrl2 As Global.System.Web.UI.HtmlControls.HtmlForm
        Dim __parser As Global.System.Web.UI.IParserAccessor = CType(__ctrl, Global.System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(__ctrl1)
        __ctrl2 = Me.__BuildControlAppForm()
        __parser.AddParsedSubObject(__ctrl2)
        __ctrl.SetRenderMethodDelegate(New Global.System.Web.UI.RenderMethod(AddressOf Me.__Render__control1))
    End Sub

    Private Sub __Render__control1(ByVal __w As Global.System.Web.UI.HtmlTextWriter, ByVal parameterContainer As Global.System.Web.UI.Control)
        Me.WriteUTF8ResourceString(__w, 1551, 1197, False)
        __w.Write(Global.System.Web.HttpUtility.JavaScriptStringEncode(Request("Screen")))
        Me.WriteUTF8ResourceString(__w, 2748, 25, True)
        __w.Write(Session("HoCode"))
        Me.WriteUTF8ResourceString(__w, 2773, 25, True)
        __w.Write(Session("HoCode"))
        Me.WriteUTF8ResourceString(__w, 2798, 29, True)
        __w.Write(Session("HoCode"))
        Me.WriteUTF8ResourceString(__w, 2827, 28, True)
        __w.Write(Session("ClipBoard"))
        Me.WriteUTF8ResourceString(__w, 2855, 1341, True)
        parameterContainer.Controls(0).RenderControl(__w)
        __w.Write(vbCrLf & "    </div>" & vbCrLf & "    ")
        parameterContainer.Controls(1).RenderControl(__w)
        __w.Write(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(__stringResource, 0)
        Me.__BuildControlTree(Me)
        Me.AddWrappedFileDependencies(__fileDependencies)
        Me.Request.ValidateInput()
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Overrides Function GetTypeHashCode() As Integer
        Return 2140124567
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Overrides Sub ProcessRequest(ByVal context As Global.System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
