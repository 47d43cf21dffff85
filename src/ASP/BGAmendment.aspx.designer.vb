Option Strict On
Option Explicit On

Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class bg_bgamendment_aspx
        Inherits Global.BG_BGAmendment

        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object
        Private Shared __fileDependencies As Object

        <DebuggerNonUserCode()>
        Public Sub New()
            Me.AppRelativeVirtualPath = "~/BG/BGAmendment.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                Dim dependencies As String() = New String(11) {}
                dependencies(0) = "~/UserControls/TradeFinanceBGGrid.ascx"
                dependencies(1) = "~/UserControls/VerticalMenu.ascx"
                dependencies(2) = "~/BG/BGAmendment.aspx.vb"
                dependencies(3) = "~/HelpDesk.master"
                dependencies(4) = "~/UserControls/HorizontalMenu.ascx"
                dependencies(5) = "~/UserControls/HorizontalMenu.ascx.vb"
                dependencies(6) = "~/UserControls/VerticalMenu.ascx.vb"
                dependencies(7) = "~/HelpDesk.master.vb"
                dependencies(8) = "~/UserControls/PELRAVIADatePicker.ascx.vb"
                dependencies(9) = "~/UserControls/TradeFinanceBGGrid.ascx.vb"
                dependencies(10) = "~/BG/BGAmendment.aspx"
                dependencies(11) = "~/UserControls/PelraviaDatePicker.ascx"
                __fileDependencies = GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            Server.ScriptTimeout = 30000000
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
            Get
                Return False
            End Get
        End Property

        <DebuggerNonUserCode()>
        Private Function __BuildControluxLC() As RadioButton
            Dim ctrl As New RadioButton()
            uxLC = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.AutoPostBack = True
            ctrl.GroupName = "Product"
            ctrl.ID = "uxLC"
            ctrl.Text = "Letter Of Credit"
            ctrl.Font.Bold = True
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxSG() As RadioButton
            Dim ctrl As New RadioButton()
            uxSG = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.AutoPostBack = True
            ctrl.GroupName = "Product"
            ctrl.ID = "uxSG"
            ctrl.Text = "Shipping Guarantee"
            ctrl.Font.Bold = True
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxBG() As RadioButton
            Dim ctrl As New RadioButton()
            uxBG = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.AutoPostBack = True
            ctrl.GroupName = "Product"
            ctrl.ID = "uxBG"
            ctrl.Checked = True
            ctrl.Text = "Bank Guarantee"
            ctrl.Font.Bold = True
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxValidationSummary() As ValidationSummary
            Dim ctrl As New ValidationSummary()
            uxValidationSummary = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxValidationSummary"
            ctrl.DisplayMode = ValidationSummaryDisplayMode.List
            ctrl.Font.Bold = True
            ctrl.Font.Size = FontUnit.Medium
            ctrl.ForeColor = System.Drawing.Color.Red
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTradeFinanceBGGrid() As usercontrols_tradefinancebggrid_ascx
            Dim ctrl As New usercontrols_tradefinancebggrid_ascx()
            TradeFinanceBGGrid = ctrl
            ctrl.InitializeAsUserControl(Me.Page)
            ctrl.ID = "TradeFinanceBGGrid"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxlBGApplicationId() As Label
            Dim ctrl As New Label()
            uxlBGApplicationId = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxlBGApplicationId"
            ctrl.Font.Bold = True
            ctrl.Text = "Bank Guarantee Application Number :"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxBGApplicationNo() As Label
            Dim ctrl As New Label()
            uxBGApplicationNo = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxBGApplicationNo"
            ctrl.Font.Bold = True
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxBGApplicationID() As TextBox
            Dim ctrl As New TextBox()
            uxBGApplicationID = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.CssClass = "input"
            ctrl.ID = "uxBGApplicationID"
            ctrl.MaxLength = 250
            ctrl.Enabled = False
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxvBGApplicationID() As RequiredFieldValidator
            Dim ctrl As New RequiredFieldValidator()
            uxvBGApplicationID = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.Display = ValidatorDisplay.None
            ctrl.ID = "uxvBGApplicationID"
            ctrl.ControlToValidate = "uxBGApplicationID"
            ctrl.ErrorMessage = "Please Select BG Application from BG Application List."
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxApplicantName() As TextBox
            Dim ctrl As New TextBox()
            uxApplicantName = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.CssClass = "input"
            ctrl.ID = "uxApplicantName"
            ctrl.Width = New Unit(500.0, UnitType.Pixel)
            ctrl.MaxLength = 250
            ctrl.Enabled = False
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxApplicantAddress() As TextBox
            Dim ctrl As New TextBox()
            uxApplicantAddress = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.CssClass = "input"
            ctrl.ID = "uxApplicantAddress"
            ctrl.TextMode = TextBoxMode.MultiLine
            ctrl.Width = New Unit(500.0, UnitType.Pixel)
            ctrl.Enabled = False
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("onKeyPress", "return MaxLength(event,100);")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxSanctionDate() As usercontrols_tssipldatepicker_ascx
            Dim ctrl As New usercontrols_tssipldatepicker_ascx()
            uxSanctionDate = ctrl
            ctrl.InitializeAsUserControl(Me.Page)
            ctrl.RequiredField = True
            ctrl.ErrorMessage = "Select Sanction Date."
            ctrl.ID = "uxSanctionDate"
            ctrl.Enabled = False
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxExpiryDate() As usercontrols_tssipldatepicker_ascx
            Dim ctrl As New usercontrols_tssipldatepicker_ascx()
            uxExpiryDate = ctrl
            ctrl.InitializeAsUserControl(Me.Page)
            ctrl.RequiredField = True
            ctrl.ErrorMessage = "Select Expiry Date."
            ctrl.ID = "uxExpiryDate"
            ctrl.Enabled = False
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxLimitSanctioned() As TextBox
            Dim ctrl As New TextBox()
            uxLimitSanctioned = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.CssClass = "input"
            ctrl.ID = "uxLimitSanctioned"
            ctrl.Width = New Unit(170.0, UnitType.Pixel)
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("onKeyPress", "return MaskMoney(event);")
            ctrl.Enabled = False
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxCurrency() As Label
            Dim ctrl As New Label()
            uxCurrency = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxCurrency"
            ctrl.Text = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxMargin() As TextBox
            Dim ctrl As New TextBox()
            uxMargin = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.CssClass = "input"
            ctrl.ID = "uxMargin"
            ctrl.Width = New Unit(170.0, UnitType.Pixel)
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("onKeyPress", "return MaskMoney(event);")
            ctrl.MaxLength = 5
            ctrl.Enabled = False
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxCommission() As TextBox
            Dim ctrl As New TextBox()
            uxCommission = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.CssClass = "input"
            ctrl.ID = "uxCommission"
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("onKeyPress", "return MaskMoney(event);")
            ctrl.Enabled = False
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxMarginDetails() As TextBox
            Dim ctrl As New TextBox()
            uxMarginDetails = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.CssClass = "input"
            ctrl.ID = "uxMarginDetails"
            ctrl.Width = New Unit(400.0, UnitType.Pixel)
            ctrl.TextMode = TextBoxMode.MultiLine
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("onKeyPress", "return MaxLength(event,1000);")
            ctrl.Enabled = False
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxBeneficiaryName() As TextBox
            Dim ctrl As New TextBox()
            uxBeneficiaryName = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.CssClass = "input"
            ctrl.ID = "uxBeneficiaryName"
            ctrl.Width = New Unit(500.0, UnitType.Pixel)
            ctrl.MaxLength = 200
            ctrl.Enabled = False
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxBGNo() As TextBox
            Dim ctrl As New TextBox()
            uxBGNo = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.CssClass = "input"
            ctrl.ID = "uxBGNo"
            ctrl.Width = New Unit(170.0, UnitType.Pixel)
            ctrl.Enabled = False
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxBgType() As Label
            Dim ctrl As New Label()
            uxBgType = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxBgType"
            ctrl.Text = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxPurpose() As TextBox
            Dim ctrl As New TextBox()
            uxPurpose = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.CssClass = "input"
            ctrl.ID = "uxPurpose"
            ctrl.Width = New Unit(400.0, UnitType.Pixel)
            ctrl.TextMode = TextBoxMode.MultiLine
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("onKeyPress", "return MaxLength(event,1000);")
            ctrl.Enabled = False
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxNewApplicantName() As TextBox
            Dim ctrl As New TextBox()
            uxNewApplicantName = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.CssClass = "input"
            ctrl.ID = "uxNewApplicantName"
            ctrl.Width = New Unit(500.0, UnitType.Pixel)
            ctrl.MaxLength = 250
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxvNewApplicantName() As RequiredFieldValidator
            Dim ctrl As New RequiredFieldValidator()
            uxvNewApplicantName = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.Display = ValidatorDisplay.None
            ctrl.ID = "uxvNewApplicantName"
            ctrl.ControlToValidate = "uxNewApplicantName"
            ctrl.ErrorMessage = "Enter New Applicant Name."
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxNewApplicantAddress() As TextBox
            Dim ctrl As New TextBox()
            uxNewApplicantAddress = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.CssClass = "input"
            ctrl.ID = "uxNewApplicantAddress"
            ctrl.TextMode = TextBoxMode.MultiLine
            ctrl.Width = New Unit(500.0, UnitType.Pixel)
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("onKeyPress", "return MaxLength(event,100);")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxvNewApplicantAddress() As RequiredFieldValidator
            Dim ctrl As New RequiredFieldValidator()
            uxvNewApplicantAddress = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.Display = ValidatorDisplay.None
            ctrl.ID = "uxvNewApplicantAddress"
            ctrl.ControlToValidate = "uxNewApplicantAddress"
            ctrl.ErrorMessage = "Enter New Applicant Address."
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxNewExpiryDate() As usercontrols_tssipldatepicker_ascx
            Dim ctrl As New usercontrols_tssipldatepicker_ascx()
            uxNewExpiryDate = ctrl
            ctrl.InitializeAsUserControl(Me.Page)
            ctrl.RequiredField = True
            ctrl.ErrorMessage = "Select New Expiry Date."
            ctrl.ID = "uxNewExpiryDate"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxNewBeneficiaryName() As TextBox
            Dim ctrl As New TextBox()
            uxNewBeneficiaryName = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.CssClass = "input"
            ctrl.ID = "uxNewBeneficiaryName"
            ctrl.Width = New Unit(500.0, UnitType.Pixel)
            ctrl.MaxLength = 200
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxvNewBeneficiaryName() As RequiredFieldValidator
            Dim ctrl As New RequiredFieldValidator()
            uxvNewBeneficiaryName = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.Display = ValidatorDisplay.None
            ctrl.ID = "uxvNewBeneficiaryName"
            ctrl.ControlToValidate = "uxNewBeneficiaryName"
            ctrl.ErrorMessage = "Enter New Beneficiary Name."
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxGuranteeAmount() As TextBox
            Dim ctrl As New TextBox()
            uxGuranteeAmount = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.CssClass = "input"
            ctrl.ID = "uxGuranteeAmount"
            ctrl.Width = New Unit(170.0, UnitType.Pixel)
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("onKeyPress", "return MaskMoney(event);")
            ctrl.Enabled = False
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxIncrementBGAmount() As TextBox
            Dim ctrl As New TextBox()
            uxIncrementBGAmount = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.CssClass = "input"
            ctrl.ID = "uxIncrementBGAmount"
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("onKeyPress", "return MaskMoney(event);")
            ctrl.Width = New Unit(170.0, UnitType.Pixel)
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("OnChange", "cal();")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxDecreaseBGAmount() As TextBox
            Dim ctrl As New TextBox()
            uxDecreaseBGAmount = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.CssClass = "input"
            ctrl.ID = "uxDecreaseBGAmount"
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("onKeyPress", "return MaskMoney(event);")
            ctrl.Width = New Unit(170.0, UnitType.Pixel)
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("OnChange", "cal1();")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxNewBGAmount() As TextBox
            Dim ctrl As New TextBox()
            uxNewBGAmount = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.CssClass = "input"
            ctrl.ID = "uxNewBGAmount"
            ctrl.Enabled = False
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxNewBGAmounthdn() As HiddenField
            Dim ctrl As New HiddenField()
            uxNewBGAmounthdn = ctrl
            ctrl.ID = "uxNewBGAmounthdn"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxAmendmentCharges() As TextBox
            Dim ctrl As New TextBox()
            uxAmendmentCharges = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.CssClass = "input"
            ctrl.ID = "uxAmendmentCharges"
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("onKeyPress", "return MaskMoney(event);")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxvAmendmentCharges() As RequiredFieldValidator
            Dim ctrl As New RequiredFieldValidator()
            uxvAmendmentCharges = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.Display = ValidatorDisplay.None
            ctrl.ID = "uxvAmendmentCharges"
            ctrl.ControlToValidate = "uxAmendmentCharges"
            ctrl.ErrorMessage = "Enter Amendment Charges."
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxSave() As Button
            Dim ctrl As New Button()
            uxSave = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxSave"
            ctrl.CssClass = "submit"
            ctrl.Text = "Save"
            ctrl.Width = New Unit(75.0, UnitType.Pixel)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxUpdate() As Button
            Dim ctrl As New Button()
            uxUpdate = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxUpdate"
            ctrl.CssClass = "submit"
            ctrl.Text = "Update"
            ctrl.Width = New Unit(75.0, UnitType.Pixel)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxDelete() As Button
            Dim ctrl As New Button()
            uxDelete = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxDelete"
            ctrl.CssClass = "submit"
            ctrl.Text = "Delete"
            ctrl.Width = New Unit(75.0, UnitType.Pixel)
            ctrl.CausesValidation = False
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxSearch() As Button
            Dim ctrl As New Button()
            uxSearch = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxSearch"
            ctrl.CssClass = "submit"
            ctrl.Text = "Search"
            ctrl.Width = New Unit(75.0, UnitType.Pixel)
            ctrl.CausesValidation = False
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxCancel() As Button
            Dim ctrl As New Button()
            uxCancel = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxCancel"
            ctrl.CssClass = "submit"
            ctrl.Text = "Cancel"
            ctrl.Width = New Unit(75.0, UnitType.Pixel)
            ctrl.CausesValidation = False
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxMainView() As View
            Dim ctrl As New View()
            uxMainView = ctrl
            ctrl.ID = "uxMainView"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 580, True))
            Dim tradeGrid As usercontrols_tradefinancebggrid_ascx = __BuildControlTradeFinanceBGGrid()
            parser.AddParsedSubObject(tradeGrid)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(580, 506, True))
            Dim applicationIdCaption As Label = __BuildControluxlBGApplicationId()
            parser.AddParsedSubObject(applicationIdCaption)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""border: 0;"">" & vbCrLf & "                                    "))
            Dim applicationNoLabel As Label = __BuildControluxBGApplicationNo()
            parser.AddParsedSubObject(applicationNoLabel)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1086, 849, True))
            Dim applicationIdBox As TextBox = __BuildControluxBGApplicationID()
            parser.AddParsedSubObject(applicationIdBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Dim applicationIdValidator As RequiredFieldValidator = __BuildControluxvBGApplicationID()
            parser.AddParsedSubObject(applicationIdValidator)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1935, 468, True))
            Dim applicantNameBox As TextBox = __BuildControluxApplicantName()
            parser.AddParsedSubObject(applicantNameBox)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2403, 457, True))
            Dim applicantAddressBox As TextBox = __BuildControluxApplicantAddress()
            parser.AddParsedSubObject(applicantAddressBox)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2860, 454, True))
            Dim sanctionDatePicker As usercontrols_tssipldatepicker_ascx = __BuildControluxSanctionDate()
            parser.AddParsedSubObject(sanctionDatePicker)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3314, 342, True))
            Dim expiryDatePicker As usercontrols_tssipldatepicker_ascx = __BuildControluxExpiryDate()
            parser.AddParsedSubObject(expiryDatePicker)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3656, 444, True))
            Dim limitSanctionedBox As TextBox = __BuildControluxLimitSanctioned()
            parser.AddParsedSubObject(limitSanctionedBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Dim currencyLabel As Label = __BuildControluxCurrency()
            parser.AddParsedSubObject(currencyLabel)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4100, 1169, True))
            Dim marginBox As TextBox = __BuildControluxMargin()
            parser.AddParsedSubObject(marginBox)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(5269, 341, True))
            Dim commissionBox As TextBox = __BuildControluxCommission()
            parser.AddParsedSubObject(commissionBox)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(5610, 453, True))
            Dim marginDetailsBox As TextBox = __BuildControluxMarginDetails()
            parser.AddParsedSubObject(marginDetailsBox)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(6063, 943, True))
            Dim beneficiaryNameBox As TextBox = __BuildControluxBeneficiaryName()
            parser.AddParsedSubObject(beneficiaryNameBox)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7006, 960, True))
            Dim bgNoBox As TextBox = __BuildControluxBGNo()
            parser.AddParsedSubObject(bgNoBox)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7966, 350, True))
            Dim bgTypeLabel As Label = __BuildControluxBgType()
            parser.AddParsedSubObject(bgTypeLabel)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8316, 446, True))
            Dim purposeBox As TextBox = __BuildControluxPurpose()
            parser.AddParsedSubObject(purposeBox)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8762, 988, True))
            Dim newApplicantNameBox As TextBox = __BuildControluxNewApplicantName()
            parser.AddParsedSubObject(newApplicantNameBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Dim newApplicantNameValidator As RequiredFieldValidator = __BuildControluxvNewApplicantName()
            parser.AddParsedSubObject(newApplicantNameValidator)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(9750, 494, True))
            Dim newApplicantAddressBox As TextBox = __BuildControluxNewApplicantAddress()
            parser.AddParsedSubObject(newApplicantAddressBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Dim newApplicantAddressValidator As RequiredFieldValidator = __BuildControluxvNewApplicantAddress()
            parser.AddParsedSubObject(newApplicantAddressValidator)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(10244, 488, True))
            Dim newExpiryDatePicker As usercontrols_tssipldatepicker_ascx = __BuildControluxNewExpiryDate()
            parser.AddParsedSubObject(newExpiryDatePicker)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(10732, 495, True))
            Dim newBeneficiaryNameBox As TextBox = __BuildControluxNewBeneficiaryName()
            parser.AddParsedSubObject(newBeneficiaryNameBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Dim newBeneficiaryNameValidator As RequiredFieldValidator = __BuildControluxvNewBeneficiaryName()
            parser.AddParsedSubObject(newBeneficiaryNameValidator)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(11227, 458, True))
            Dim guaranteeAmountBox As TextBox = __BuildControluxGuranteeAmount()
            parser.AddParsedSubObject(guaranteeAmountBox)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(11685, 694, True))
            Dim incrementAmountBox As TextBox = __BuildControluxIncrementBGAmount()
            parser.AddParsedSubObject(incrementAmountBox)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(12379, 458, True))
            Dim decreaseAmountBox As TextBox = __BuildControluxDecreaseBGAmount()
            parser.AddParsedSubObject(decreaseAmountBox)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(12837, 453, True))
            Dim newAmountBox As TextBox = __BuildControluxNewBGAmount()
            parser.AddParsedSubObject(newAmountBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Dim newAmountHidden As HiddenField = __BuildControluxNewBGAmounthdn()
            parser.AddParsedSubObject(newAmountHidden)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(13290, 490, True))
            Dim amendmentChargesBox As TextBox = __BuildControluxAmendmentCharges()
            parser.AddParsedSubObject(amendmentChargesBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Dim amendmentChargesValidator As RequiredFieldValidator = __BuildControluxvAmendmentCharges()
            parser.AddParsedSubObject(amendmentChargesValidator)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(13780, 388, True))
            Dim saveButton As Button = __BuildControluxSave()
            parser.AddParsedSubObject(saveButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim updateButton As Button = __BuildControluxUpdate()
            parser.AddParsedSubObject(updateButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim deleteButton As Button = __BuildControluxDelete()
            parser.AddParsedSubObject(deleteButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim searchButton As Button = __BuildControluxSearch()
            parser.AddParsedSubObject(searchButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim cancelButton As Button = __BuildControluxCancel()
            parser.AddParsedSubObject(cancelButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </td>" & vbCrLf & "                </tr>" & vbCrLf & "            </table>" & vbCrLf & "        "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(4, 3)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                        <a href='?openmode=select&id=")
            ctrl.SetStaticString(1, "&Source=")
            ctrl.SetStaticString(2, "&MenuCaption=")
            ctrl.SetStaticString(3, "'>" & vbCrLf & "                                            <img src=""../App_Themes/bank_theme1/Images/grid_select.gif"" />" & vbCrLf & "                                            " & vbCrLf & "                                        </a>" & vbCrLf & "                                    ")
            AddHandler ctrl.DataBinding, AddressOf __DataBind__control5
            Return ctrl
        End Function

        Public Sub __DataBind__control5(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As IDataItemContainer
            Dim target As DataBoundLiteralControl = DirectCast(sender, DataBoundLiteralControl)
            container = DirectCast(target.BindingContainer, IDataItemContainer)
            target.SetDataBoundString(0, Convert.ToString(Me.Eval("BGAmendmentId"), CultureInfo.CurrentCulture))
            target.SetDataBoundString(1, System.Web.HttpUtility.HtmlAttributeEncode(System.Web.HttpUtility.UrlEncode(Convert.ToString(Request("Source"), CultureInfo.CurrentCulture))))
            target.SetDataBoundString(2, System.Web.HttpUtility.HtmlAttributeEncode(System.Web.HttpUtility.UrlEncode(Convert.ToString(Request("MenuCaption"), CultureInfo.CurrentCulture))))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control4(ByVal __ctrl As Control)
            Dim literal As DataBoundLiteralControl = __BuildControl__control5()
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(literal)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control6(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Center
            __ctrl.CssClass = "grid-1"
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control7(ByVal __ctrl As TableItemStyle)
            __ctrl.Width = New Unit(40.0, UnitType.Pixel)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As TemplateField
            Dim field As New TemplateField()
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control4), Nothing)
            field.HeaderText = "Select"
            __BuildControl__control6(field.HeaderStyle)
            __BuildControl__control7(field.ItemStyle)
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control9(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "grid-1"
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control8() As BoundField
            Dim field As New BoundField()
            field.DataField = "NewApplicantName"
            field.HeaderText = "Applicant Name"
            __BuildControl__control9(field.HeaderStyle)
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control11(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "grid-1"
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control10() As BoundField
            Dim field As New BoundField()
            field.DataField = "NewBeneficiary"
            field.HeaderText = "Beneficiary Name"
            __BuildControl__control11(field.HeaderStyle)
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control13(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "grid-1"
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control12() As BoundField
            Dim field As New BoundField()
            field.DataField = "GuranteeAmount"
            field.HeaderText = "Original Amount"
            field.HtmlEncode = False
            field.DataFormatString = "{0:#0.00}"
            __BuildControl__control13(field.HeaderStyle)
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control15(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "grid-1"
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control14() As BoundField
            Dim field As New BoundField()
            field.DataField = "NewBGAmount"
            field.HeaderText = "New BG Amount"
            field.HtmlEncode = False
            field.DataFormatString = "{0:#0.00}"
            __BuildControl__control15(field.HeaderStyle)
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control17(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "grid-1"
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control16() As BoundField
            Dim field As New BoundField()
            field.DataField = "NewBGExpiryDate"
            field.HeaderText = "BG Expiry Date"
            field.HtmlEncode = False
            field.DataFormatString = "{0:dd/MM/yyyy}"
            __BuildControl__control17(field.HeaderStyle)
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control2(ByVal __ctrl As DataControlFieldCollection)
            Dim selectField As TemplateField = __BuildControl__control3()
            __ctrl.Add(selectField)
            Dim applicantField As BoundField = __BuildControl__control8()
            __ctrl.Add(applicantField)
            Dim beneficiaryField As BoundField = __BuildControl__control10()
            __ctrl.Add(beneficiaryField)
            Dim originalAmountField As BoundField = __BuildControl__control12()
            __ctrl.Add(originalAmountField)
            Dim newAmountField As BoundField = __BuildControl__control14()
            __ctrl.Add(newAmountField)
            Dim expiryDateField As BoundField = __BuildControl__control16()
            __ctrl.Add(expiryDateField)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControluxBGApplicationGrid() As GridView
            Dim ctrl As New GridView()
            uxBGApplicationGrid = ctrl
            ctrl.SkinID = "GridView"
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxBGApplicationGrid"
            ctrl.AllowPaging = True
            ctrl.AutoGenerateColumns = False
            ctrl.Width = New Unit(760.0, UnitType.Pixel)
            __BuildControl__control2(ctrl.Columns)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxBack() As Button
            Dim ctrl As New Button()
            uxBack = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxBack"
            ctrl.CssClass = "submit"
            ctrl.Text = "Back"
            ctrl.Width = New Unit(75.0, UnitType.Pixel)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxSearchView() As View
            Dim ctrl As New View()
            uxSearchView = ctrl
            ctrl.ID = "uxSearchView"
            Dim grid As GridView
            Dim backButton As Button
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <table border=""0"" cellpadding=""0"" cellspacing=""6"" width=""760"">" & vbCrLf & "                <tr>" & vbCrLf & "                    <td>" & vbCrLf & "                        "))
            grid = __BuildControluxBGApplicationGrid()
            parser.AddParsedSubObject(grid)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </td>" & vbCrLf & "                </tr>" & vbCrLf & "                <tr>" & vbCrLf & "                    <td>" & vbCrLf & "                        "))
            backButton = __BuildControluxBack()
            parser.AddParsedSubObject(backButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </td>" & vbCrLf & "                </tr>" & vbCrLf & "            </table>" & vbCrLf & "        "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxBGApplicationMV() As MultiView
            Dim ctrl As New MultiView()
            uxBGApplicationMV = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "uxBGApplicationMV"
            Dim mainView As View
            Dim searchView As View
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            mainView = __BuildControluxMainView()
            parser.AddParsedSubObject(mainView)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            searchView = __BuildControluxSearchView()
            parser.AddParsedSubObject(searchView)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlContent1(ByVal __ctrl As Control)
            Dim lcOption As RadioButton = __BuildControluxLC()
            Dim sgOption As RadioButton
            Dim bgOption As RadioButton
            Dim summary As ValidationSummary
            Dim multiView As MultiView
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(lcOption)
            sgOption = __BuildControluxSG()
            parser.AddParsedSubObject(sgOption)
            bgOption = __BuildControluxBG()
            parser.AddParsedSubObject(bgOption)
            summary = __BuildControluxValidationSummary()
            parser.AddParsedSubObject(summary)
            multiView = __BuildControluxBGApplicationMV()
            parser.AddParsedSubObject(multiView)
            __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf __RenderContent1))
        End Sub

        Private Sub __RenderContent1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
            Me.WriteUTF8ResourceString(__w, 14168, 384, True)
            parameterContainer.Controls(0).RenderControl(__w)
            __w.Write(vbCrLf & "                </td>" & vbCrLf & "                <td>" & vbCrLf & "                    ")
            parameterContainer.Controls(1).RenderControl(__w)
            __w.Write(vbCrLf & "                </td>" & vbCrLf & "                <td>" & vbCrLf & "                    ")
            parameterContainer.Controls(2).RenderControl(__w)
            __w.Write(vbCrLf & "                </td>" & vbCrLf & "            </tr>" & vbCrLf & "        </table>" & vbCrLf & "    </div>" & vbCrLf & "    </br>" & vbCrLf & "    ")
            parameterContainer.Controls(3).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 14552, 765, True)
            __w.Write(uxGuranteeAmount.ClientID)
            __w.Write("');" & vbCrLf & "            var id2 = document.getElementById('")
            __w.Write(uxIncrementBGAmount.ClientID)
            __w.Write("');" & vbCrLf & "            var id3 = document.getElementById('")
            __w.Write(uxDecreaseBGAmount.ClientID)
            __w.Write("');" & vbCrLf & "            var id4 = document.getElementById('")
            __w.Write(uxNewBGAmount.ClientID)
            Me.WriteUTF8ResourceString(__w, 15317, 439, True)
            __w.Write(uxNewBGAmounthdn.ClientID)
            __w.Write("').value = parseFloat(dll1 + dll2).toFixed(2).toString();" & vbCrLf & "            id3.value = '0.00'" & vbCrLf & vbCrLf & "        }" & vbCrLf & vbCrLf & "        function cal1() {" & vbCrLf & "            var id1 = document.getElementById('")
            __w.Write(uxGuranteeAmount.ClientID)
            __w.Write("');" & vbCrLf & "            var id2 = document.getElementById('")
            __w.Write(uxIncrementBGAmount.ClientID)
            __w.Write("');" & vbCrLf & "            var id3 = document.getElementById('")
            __w.Write(uxDecreaseBGAmount.ClientID)
            __w.Write("');" & vbCrLf & "            var id4 = document.getElementById('")
            __w.Write(uxNewBGAmount.ClientID)
            Me.WriteUTF8ResourceString(__w, 15756, 525, True)
            __w.Write(uxNewBGAmounthdn.ClientID)
            __w.Write("').value = parseFloat(dll1 - dll3).toFixed(2).toString();" & vbCrLf & "            id2.value = '0.00';" & vbCrLf & "        }" & vbCrLf & "    </script>" & vbCrLf & vbCrLf & "    ")
            parameterContainer.Controls(4).RenderControl(__w)
            __w.Write(vbCrLf & vbCrLf & "    <script>" & vbCrLf & "        var _bgpage = ""BGAmendment.aspx?"";       " & vbCrLf & "    </script>" & vbCrLf & vbCrLf)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As bg_bgamendment_aspx)
            __ctrl.MasterPageFile = "~/HelpDesk.master"
            __ctrl.Title = ""
            __ctrl.Theme = "bank_theme1"
            InitializeCulture()
            AddContentTemplate("CPH_HelpDesk", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlContent1)))
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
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
            Return -1394770391
        End Function

        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
