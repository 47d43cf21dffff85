' Lets a user record, edit, delete and search amendments to a bank guarantee, all through service
' calls on Proxy.RequestClient. On the first request the query string sets the mode: bgid fills in
' the current guarantee details, and id also loads a stored amendment and switches the buttons to
' update and delete. Save and update send the same set of fields to Save_BGAmendment and read back
' a numeric code. Delete and cancel both end in Clear, which puts the form back into new-entry
' state. A MultiView switches between the entry form and a paged search grid, and three radio
' buttons redirect to sibling amendment pages but are disabled while an existing amendment or the
' search list is shown.
Imports Pelravia
Imports Pelravia.WebLibrary
Imports Pelravia.Bank
Imports MelleLio
Imports MelleLio.WsHelpDesk
Imports MelleLio.Classes

''' <summary>
''' The page reads SessionHelper and Session values on every action, so it runs with session state.
''' </summary>
Public Class BG_BGAmendment
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    ''' <summary>
    ''' The three radio buttons each redirect when checked, and EnableMenuRadio and DisableMenuRadio
    ''' always switch all three together.
    ''' </summary>
    Protected WithEvents uxLC As Global.System.Web.UI.WebControls.RadioButton
    Protected WithEvents uxSG As Global.System.Web.UI.WebControls.RadioButton
    Protected WithEvents uxBG As Global.System.Web.UI.WebControls.RadioButton
    Protected WithEvents uxValidationSummary As Global.System.Web.UI.WebControls.ValidationSummary
    ''' <summary>
    ''' Only Initialize sets its BGStatus, and only on the first request.
    ''' </summary>
    Protected WithEvents TradeFinanceBGGrid As Global.ASP.usercontrols_tradefinancebggrid_ascx
    ''' <summary>
    ''' Besides labelling the form, its Visible flag is the marker uxBack_Click reads to tell
    ''' whether an existing amendment is loaded.
    ''' </summary>
    Protected WithEvents uxlBGApplicationId As Global.System.Web.UI.WebControls.Label
    Protected WithEvents uxBGApplicationNo As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' Both loaders fill it from the BGApplicationId column, and uxDelete_Click converts its text
    ''' with Convert.ToInt32, so a non-numeric value makes delete fail with a shown message.
    ''' </summary>
    Protected WithEvents uxBGApplicationID As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents uxvBGApplicationID As Global.System.Web.UI.WebControls.RequiredFieldValidator
    Protected WithEvents uxApplicantName As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents uxApplicantAddress As Global.System.Web.UI.WebControls.TextBox
    ''' <summary>
    ''' The date pickers are set through Text, and Clear blanks them one at a time because they are
    ''' not in its ResetControls list.
    ''' </summary>
    Protected WithEvents uxSanctionDate As Global.ASP.usercontrols_tssipldatepicker_ascx
    Protected WithEvents uxExpiryDate As Global.ASP.usercontrols_tssipldatepicker_ascx
    Protected WithEvents uxLimitSanctioned As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents uxCurrency As Global.System.Web.UI.WebControls.Label
    Protected WithEvents uxMargin As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents uxCommission As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents uxMarginDetails As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents uxBeneficiaryName As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents uxBGNo As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents uxBgType As Global.System.Web.UI.WebControls.Label
    Protected WithEvents uxPurpose As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents uxNewApplicantName As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents uxvNewApplicantName As Global.System.Web.UI.WebControls.RequiredFieldValidator
    Protected WithEvents uxNewApplicantAddress As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents uxvNewApplicantAddress As Global.System.Web.UI.WebControls.RequiredFieldValidator
    Protected WithEvents uxNewExpiryDate As Global.ASP.usercontrols_tssipldatepicker_ascx
    Protected WithEvents uxNewBeneficiaryName As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents uxvNewBeneficiaryName As Global.System.Web.UI.WebControls.RequiredFieldValidator
    ''' <summary>
    ''' Save and update send it as the existing guarantee amount. When an amendment is loaded, the
    ''' OriginalBGAmount column replaces the value that came from GuranteeAmount.
    ''' </summary>
    Protected WithEvents uxGuranteeAmount As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents uxIncrementBGAmount As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents uxDecreaseBGAmount As Global.System.Web.UI.WebControls.TextBox
    ''' <summary>
    ''' Clear blanks it together with the hidden field below, so the displayed and submitted amounts
    ''' are emptied together.
    ''' </summary>
    Protected WithEvents uxNewBGAmount As Global.System.Web.UI.WebControls.TextBox
    ''' <summary>
    ''' Save and update send this field's value as the new amount. Loading an existing amendment
    ''' fills it with the same value as uxNewBGAmount.
    ''' </summary>
    Protected WithEvents uxNewBGAmounthdn As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents uxAmendmentCharges As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents uxvAmendmentCharges As Global.System.Web.UI.WebControls.RequiredFieldValidator
    Protected WithEvents uxSave As Global.System.Web.UI.WebControls.Button
    Protected WithEvents uxUpdate As Global.System.Web.UI.WebControls.Button
    Protected WithEvents uxDelete As Global.System.Web.UI.WebControls.Button
    Protected WithEvents uxSearch As Global.System.Web.UI.WebControls.Button
    Protected WithEvents uxCancel As Global.System.Web.UI.WebControls.Button
    ''' <summary>
    ''' uxBGApplicationMV shows either this entry form or uxSearchView, never both at once.
    ''' </summary>
    Protected WithEvents uxMainView As Global.System.Web.UI.WebControls.View
    Protected WithEvents uxBGApplicationGrid As Global.System.Web.UI.WebControls.GridView
    Protected WithEvents uxBack As Global.System.Web.UI.WebControls.Button
    Protected WithEvents uxSearchView As Global.System.Web.UI.WebControls.View
    Protected WithEvents uxBGApplicationMV As Global.System.Web.UI.WebControls.MultiView

    ''' <summary>
    ''' Any exception from Initialize, including one from a loader that gets no rows, is shown in a
    ''' message box instead of an error page.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Initialize()
        Catch ex As Exception
            UserControls.MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub Initialize()
        Try
            ' Mode setup runs only on the first request. On postbacks the controls keep the state
            ' set here until Clear or a new request changes it.
            If Not IsPostBack Then
                TradeFinanceBGGrid.BGStatus = "1"
                uxBGApplicationMV.SetActiveView(uxMainView)
                ' The delete confirmation is attached before the mode is decided, so it applies in
                ' both modes.
                Call UserControls.MessageBox.AddDeleteConfirmation(uxDelete)
                ' The guarantee load runs before the amendment load, so when both bgid and id are
                ' present, any column the amendment row also supplies overwrites the guarantee
                ' value.
                If Not (Request.QueryString("bgid") Is Nothing) Then
                    LoadBGApplicationByGrid()
                End If
                If Not (Request.QueryString("id") Is Nothing) Then
                    LoadBGAmendmentDetails()
                    ' Existing-amendment mode: save is locked, update and delete are open, the
                    ' application number is shown and the page-switching radios are off.
                    Call PageHelper.ResetControls(Pelravia.WebLibrary.eControlState.ReadOnly, uxSave)
                    Call PageHelper.ResetControls(Pelravia.WebLibrary.eControlState.Enabled, uxDelete, uxUpdate)
                    Call PageHelper.ResetControls(Pelravia.WebLibrary.eControlState.Visible, uxlBGApplicationId, uxBGApplicationNo)
                    Call DisableMenuRadio()
                Else
                    ' New-amendment mode, the same button and radio state that Clear restores.
                    Call PageHelper.ResetControls(Pelravia.WebLibrary.eControlState.ReadOnly, uxDelete, uxUpdate)
                    Call PageHelper.ResetControls(Pelravia.WebLibrary.eControlState.Enabled, uxSave)
                    Call PageHelper.ResetControls(Pelravia.WebLibrary.eControlState.NoBorder, uxlBGApplicationId, uxBGApplicationNo)
                    Call EnableMenuRadio()
                End If
            End If

        Catch ex As Exception
            ' Passes the failure up to Page_Load, which shows its message.
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Creates a new amendment. Nothing as the first argument means there is no amendment id yet,
    ''' while uxUpdate_Click passes the id from the query string. Request("bgid") searches the query
    ''' string, form, cookie and server variable collections in turn, not only the query string.
    ''' </summary>
    Protected Sub uxSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxSave.Click
        Try
            Dim lClient As New Proxy.RequestClient
            ' Amounts and dates go to the service as raw text. The new amount comes from the
            ' hidden field, and the user id and organisation element come from SessionHelper.
            ID = lClient.Save_BGAmendment(Nothing, Request("bgid"), uxNewApplicantName.Text, uxNewApplicantAddress.Text, uxNewBeneficiaryName.Text, uxGuranteeAmount.Text, uxIncrementBGAmount.Text, uxDecreaseBGAmount.Text, uxNewBGAmounthdn.Value, uxAmendmentCharges.Text, uxNewExpiryDate.Text, SessionHelper.User.UserId, SessionHelper.SelectedAccountOrgElementId)
            ' Return codes as handled here: 1 means neither an increase nor a decrease amount was
            ' entered, 0 means a new record and any other value means an updated record.
            If ID = 1 Then
                UserControls.MessageBox.Show("Please Enter the Increase BG Amount or Decrease BG Amount.")
            ElseIf ID = 0 Then
                UserControls.MessageBox.Show("Record saved successfully.")
            Else
                UserControls.MessageBox.Show("Record updated successfully.")
            End If
            ' Clear runs only when the service saved the record. After a return of 1 the form keeps
            ' the guarantee and what was typed.
            If ID <> 1 Then Clear()
        Catch ex As Exception
            UserControls.MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Makes the same call as save but passes the amendment id from the query string. Without an id
    ''' nothing is sent and no message appears. Unlike save it never calls Clear, so the edited
    ''' values stay on the form after a successful update.
    ''' </summary>
    Protected Sub uxUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxUpdate.Click
        Try
            If Not (Request.QueryString("id") Is Nothing) Then
                Dim lClient As New Proxy.RequestClient
                ID = lClient.Save_BGAmendment(Request.QueryString("id"), Request("bgid"), uxNewApplicantName.Text, uxNewApplicantAddress.Text, uxNewBeneficiaryName.Text, uxGuranteeAmount.Text, uxIncrementBGAmount.Text, uxDecreaseBGAmount.Text, uxNewBGAmounthdn.Value, uxAmendmentCharges.Text, uxNewExpiryDate.Text, SessionHelper.User.UserId, SessionHelper.SelectedAccountOrgElementId)
                If ID = 1 Then
                    UserControls.MessageBox.Show("Please Enter the Increase BG Amount or Decrease BG Amount.")
                ElseIf ID = 0 Then
                    UserControls.MessageBox.Show("Record saved successfully.")
                Else
                    UserControls.MessageBox.Show("Record updated successfully.")
                End If
            End If
        Catch ex As Exception
            UserControls.MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The view switch and the radio disabling come before the Try, so they take effect even when
    ''' the service call then fails. The search is keyed by the session's HelpDesk_AccountId value
    ''' and the selected organisation element.
    ''' </summary>
    Protected Sub uxSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxSearch.Click
        uxBGApplicationMV.SetActiveView(uxSearchView)
        Call DisableMenuRadio()
        Try
            Dim ds As DataSet
            Dim lClient As New Proxy.RequestClient

            ds = lClient.Search_BGAmendment(Session("HelpDesk_AccountId"), SessionHelper.SelectedAccountOrgElementId)
            If Not ds Is Nothing Then
                ' This assumes the DataSet has at least one table. The grid is rebound even with no
                ' rows, so an empty result empties the list.
                uxBGApplicationGrid.DataSource = ds
                uxBGApplicationGrid.DataBind()
                ' An empty first table still binds, so the grid shows no rows and the message
                ' follows.
                If ds.Tables(0).Rows.Count = 0 Then
                    UserControls.MessageBox.Show("Record does not exists.")
                End If
            End If
        Catch ex As Exception
            UserControls.MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The grid keeps no data source between requests, so after the page index is set the whole
    ''' search runs again to rebind the grid at that page. The paging arguments are passed on as
    ''' plain EventArgs.
    ''' </summary>
    Protected Sub uxBGApplicationGrid_PageIndexChanging(ByVal sender As Object, ByVal e As GridViewPageEventArgs) Handles uxBGApplicationGrid.PageIndexChanging
        uxBGApplicationGrid.PageIndex = e.NewPageIndex
        Call uxSearch_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Copies the first row of the first table from Load_BGByGrid into the guarantee fields. Each
    ''' column is tested through ToString, and DBNull gives an empty string there, so null columns
    ''' leave their fields blank instead of failing. A table with no rows makes Rows(0) throw, and
    ''' the message reaches Page_Load.
    ''' </summary>
    Private Sub LoadBGApplicationByGrid()
        Try

            If Not (Request.QueryString("bgid") Is Nothing) Then
                Dim lClient As New Proxy.RequestClient
                Dim ds As DataSet
                ds = lClient.Load_BGByGrid(Request.QueryString("bgid"), SessionHelper.SelectedAccountOrgElementId)
                If Not ds Is Nothing Then
                    With ds.Tables(0)
                        If Not String.IsNullOrEmpty(.Rows(0)("BGApplicationId").ToString()) Then
                            uxBGApplicationID.Text = .Rows(0)("BGApplicationId")
                        Else
                            uxBGApplicationID.Text = String.Empty
                        End If
                        If Not String.IsNullOrEmpty(.Rows(0)("ApplicantName").ToString()) Then
                            uxApplicantName.Text = .Rows(0)("ApplicantName")
                        Else
                            uxApplicantName.Text = String.Empty
                        End If
                        If Not String.IsNullOrEmpty(.Rows(0)("ApplicantAddress").ToString()) Then
                            uxApplicantAddress.Text = .Rows(0)("ApplicantAddress")
                        Else
                            uxApplicantAddress.Text = String.Empty
                        End If
                        If Not String.IsNullOrEmpty(.Rows(0)("LimitSanctioned").ToString()) Then
                            ' Money columns are converted to Decimal and formatted with "#0.00",
                            ' so 1500 shows as "1500.00", 0.5 as "0.50" and 1234.567 as "1234.57".
                            uxLimitSanctioned.Text = Convert.ToDecimal(.Rows(0)("LimitSanctioned")).ToString("#0.00")
                        Else
                            uxLimitSanctioned.Text = String.Empty
                        End If
                        If Not String.IsNullOrEmpty(.Rows(0)("SanctionDate").ToString()) Then
                            uxSanctionDate.Text = .Rows(0)("SanctionDate")
                        Else
                            uxSanctionDate.Text = String.Empty
                        End If
                        If Not String.IsNullOrEmpty(.Rows(0)("ExpiryDate").ToString()) Then
                            uxExpiryDate.Text = .Rows(0)("ExpiryDate")
                        Else
                            uxExpiryDate.Text = String.Empty
                        End If
                        If Not String.IsNullOrEmpty(.Rows(0)("BGNo").ToString()) Then
                            uxBGNo.Text = .Rows(0)("BGNo")
                        Else
                            uxBGNo.Text = String.Empty
                        End If

                        ' BGType is turned into a string explicitly, while the other text columns
                        ' rely on implicit conversion of the cell's Object value.
                        If Not String.IsNullOrEmpty(.Rows(0)("BGType").ToString()) Then
                            uxBgType.Text = .Rows(0)("BGType").ToString()
                        Else
                            uxBgType.Text = String.Empty
                        End If

                        If Not String.IsNullOrEmpty(.Rows(0)("Beneficiary").ToString()) Then
                            uxBeneficiaryName.Text = .Rows(0)("Beneficiary")
                        Else
                            uxBeneficiaryName.Text = String.Empty
                        End If
                        If Not String.IsNullOrEmpty(.Rows(0)("GuranteeAmount").ToString()) Then
                            uxGuranteeAmount.Text = Convert.ToDecimal(.Rows(0)("GuranteeAmount")).ToString("#0.00")
                        Else
                            uxGuranteeAmount.Text = String.Empty
                        End If
                        If Not String.IsNullOrEmpty(.Rows(0)("Purpose").ToString()) Then
                            uxPurpose.Text = .Rows(0)("Purpose")
                        Else
                            uxPurpose.Text = String.Empty
                        End If
                        If Not String.IsNullOrEmpty(.Rows(0)("Margin").ToString()) Then
                            uxMargin.Text = Convert.ToDecimal(.Rows(0)("Margin")).ToString("#0.00")
                        Else
                            uxMargin.Text = String.Empty
                        End If
                        If Not String.IsNullOrEmpty(.Rows(0)("MarginDetails").ToString()) Then
                            uxMarginDetails.Text = .Rows(0)("MarginDetails")
                        Else
                            uxMarginDetails.Text = String.Empty
                        End If
                        If Not String.IsNullOrEmpty(.Rows(0)("Commission").ToString()) Then
                            uxCommission.Text = Convert.ToDecimal(.Rows(0)("Commission")).ToString("#0.00")
                        Else
                            uxCommission.Text = String.Empty
                        End If
                        ' The currency code goes into a label, so it is shown but not posted back
                        ' or sent on save.
                        If Not String.IsNullOrEmpty(.Rows(0)("CurrencyCode").ToString()) Then
                            uxCurrency.Text = .Rows(0)("CurrencyCode")
                        Else
                            uxCurrency.Text = String.Empty
                        End If
                    End With
                End If
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' The local ID hides the page's inherited ID member that save and update assign to, so this
    ''' handler works with its own integer.
    ''' </summary>
    Protected Sub uxDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxDelete.Click
        Dim ID As Integer
        Dim ResultId As Integer
        Try
            If Not (Request.QueryString("id") Is Nothing) Then
                ' The query-string id is converted to Integer implicitly, so a non-numeric id
                ' throws and is shown as a message.
                If Not String.IsNullOrEmpty(Request.QueryString("id")) Then ID = Request.QueryString("id")
                ' When the application id box is empty, ResultId keeps its default of 0, and the
                ' service receives 0.
                If Not String.IsNullOrEmpty(Me.uxBGApplicationID.Text) Then ResultId = Convert.ToInt32(Me.uxBGApplicationID.Text)
                Dim lClient As New Proxy.RequestClient
                lClient.DeleteBGAmendment(ID, ResultId, SessionHelper.SelectedAccountOrgElementId)
            End If
            ' The success message and Clear run after the If, whether or not an id was present.
            UserControls.MessageBox.Show("Record deleted successfully.")
            Call Clear()
        Catch ex As Exception
            UserControls.MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the form to new-entry mode. It blanks every data field, including the guarantee
    ''' details loaded from bgid, and sets buttons and radios exactly as Initialize does when there
    ''' is no id.
    ''' </summary>
    Private Sub Clear()
        Try
            Call PageHelper.ResetControls(Pelravia.WebLibrary.eControlState.Blank, uxApplicantName, uxApplicantAddress, uxLimitSanctioned, uxNewApplicantName, uxNewApplicantAddress, uxNewBeneficiaryName, uxIncrementBGAmount, uxDecreaseBGAmount, uxNewBGAmount, uxAmendmentCharges, uxBGNo, uxGuranteeAmount, uxPurpose, uxMargin, uxMarginDetails, uxCommission, uxBeneficiaryName, uxBgType, uxCurrency, uxBGApplicationID)
            ' The date pickers and the hidden field are not among the controls passed to
            ' ResetControls above, so they are emptied here one by one.
            uxNewExpiryDate.Text = String.Empty
            uxSanctionDate.Text = String.Empty
            uxExpiryDate.Text = String.Empty
            uxNewBGAmounthdn.Value = String.Empty
            Call PageHelper.ResetControls(Pelravia.WebLibrary.eControlState.ReadOnly, uxDelete, uxUpdate)
            Call PageHelper.ResetControls(Pelravia.WebLibrary.eControlState.Enabled, uxSave)
            Call PageHelper.ResetControls(Pelravia.WebLibrary.eControlState.NoBorder, uxlBGApplicationId, uxBGApplicationNo)
            EnableMenuRadio()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Drops the input with the same reset that delete uses. Any exception from Clear is shown here
    ''' instead of being passed further up.
    ''' </summary>
    Protected Sub uxCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxCancel.Click
        Try
            Call Clear()
        Catch ex As Exception
            UserControls.MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Returns from the search list to the form. Search always disables the radios, so they are
    ''' restored from the label's visibility: Initialize makes it visible when an id is loaded, and
    ''' in that case the radios stay off.
    ''' </summary>
    Protected Sub uxBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxBack.Click
        Try
            uxBGApplicationMV.SetActiveView(uxMainView)
            If uxlBGApplicationId.Visible Then
                Me.DisableMenuRadio()
            Else
                EnableMenuRadio()
            End If
        Catch ex As Exception
            UserControls.MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Loads a stored amendment by the query-string id. It first fills the same guarantee columns
    ''' as LoadBGApplicationByGrid, then the amendment's new names, amounts, charges and expiry
    ''' date, all from the first row of the first table. No rows makes Rows(0) throw.
    ''' </summary>
    Private Sub LoadBGAmendmentDetails()
        Dim ds As DataSet
        Try

            If Not (Request.QueryString("id") Is Nothing) Then
                Dim lClient As New Proxy.RequestClient
                ds = lClient.Load_BGAmendmentDetails(Request.QueryString("id"), SessionHelper.SelectedAccountOrgElementId)
                If Not ds Is Nothing Then
                    With ds.Tables(0)
                        If Not String.IsNullOrEmpty(.Rows(0)("BGApplicationId").ToString()) Then
                            uxBGApplicationID.Text = .Rows(0)("BGApplicationId")
                        Else
                            uxBGApplicationID.Text = String.Empty
                        End If
                        If Not String.IsNullOrEmpty(.Rows(0)("ApplicantName").ToString()) Then
                            uxApplicantName.Text = .Rows(0)("ApplicantName")
                        Else
                            uxApplicantName.Text = String.Empty
                        End If
                        If Not String.IsNullOrEmpty(.Rows(0)("ApplicantAddress").ToString()) Then
                            uxApplicantAddress.Text = .Rows(0)("ApplicantAddress")
                        Else
                            uxApplicantAddress.Text = String.Empty
                        End If
                        If Not String.IsNullOrEmpty(.Rows(0)("LimitSanctioned").ToString()) Then
                            uxLimitSanctioned.Text = Convert.ToDecimal(.Rows(0)("LimitSanctioned")).ToString("#0.00")
                        Else
                            uxLimitSanctioned.Text = String.Empty
                        End If
                        If Not String.IsNullOrEmpty(.Rows(0)("SanctionDate").ToString()) Then
                            uxSanctionDate.Text = .Rows(0)("SanctionDate")
                        Else
                            uxSanctionDate.Text = String.Empty
                        End If
                        If Not String.IsNullOrEmpty(.Rows(0)("ExpiryDate").ToString()) Then
                            uxExpiryDate.Text = .Rows(0)("ExpiryDate")
                        Else
                            uxExpiryDate.Text = String.Empty
                        End If
                        If Not String.IsNullOrEmpty(.Rows(0)("BGNo").ToString()) Then
                            uxBGNo.Text = .Rows(0)("BGNo")
                        Else
                            uxBGNo.Text = String.Empty
                        End If

                        If Not String.IsNullOrEmpty(.Rows(0)("BGType").ToString()) Then
                            uxBgType.Text = .Rows(0)("BGType").ToString()
                        Else
                            uxBgType.Text = String.Empty
                        End If


                        If Not String.IsNullOrEmpty(.Rows(0)("Beneficiary").ToString()) Then
                            uxBeneficiaryName.Text = .Rows(0)("Beneficiary")
                        Else
                            uxBeneficiaryName.Text = String.Empty
                        End If
                        ' This value does not last: the OriginalBGAmount check further down always
                        ' writes the same field afterwards.
                        If Not String.IsNullOrEmpty(.Rows(0)("GuranteeAmount").ToString()) Then
                            uxGuranteeAmount.Text = Convert.ToDecimal(.Rows(0)("GuranteeAmount")).ToString("#0.00")
                        Else
                            uxGuranteeAmount.Text = String.Empty
                        End If
                        If Not String.IsNullOrEmpty(.Rows(0)("Purpose").ToString()) Then
                            uxPurpose.Text = .Rows(0)("Purpose")
                        Else
                            uxPurpose.Text = String.Empty
                        End If
                        If Not String.IsNullOrEmpty(.Rows(0)("Margin").ToString()) Then
                            uxMargin.Text = Convert.ToDecimal(.Rows(0)("Margin")).ToString("#0.00")
                        Else
                            uxMargin.Text = String.Empty
                        End If
                        If Not String.IsNullOrEmpty(.Rows(0)("MarginDetails").ToString()) Then
                            uxMarginDetails.Text = .Rows(0)("MarginDetails")
                        Else
                            uxMarginDetails.Text = String.Empty
                        End If
                        If Not String.IsNullOrEmpty(.Rows(0)("Commission").ToString()) Then
                            uxCommission.Text = Convert.ToDecimal(.Rows(0)("Commission")).ToString("#0.00")
                        Else
                            uxCommission.Text = String.Empty
                        End If
                        If Not String.IsNullOrEmpty(.Rows(0)("CurrencyCode").ToString()) Then
                            uxCurrency.Text = .Rows(0)("CurrencyCode")
                        Else
                            uxCurrency.Text = String.Empty
                        End If
                        If Not String.IsNullOrEmpty(.Rows(0)("NewApplicantName").ToString()) Then
                            uxNewApplicantName.Text = .Rows(0)("NewApplicantName")
                        Else
                            uxNewApplicantName.Text = String.Empty
                        End If
                        If Not String.IsNullOrEmpty(.Rows(0)("NewApplicantAddress").ToString()) Then
                            uxNewApplicantAddress.Text = .Rows(0)("NewApplicantAddress")
                        Else
                            uxNewApplicantAddress.Text = String.Empty
                        End If
                        If Not String.IsNullOrEmpty(.Rows(0)("NewBeneficiary").ToString()) Then
                            uxNewBeneficiaryName.Text = .Rows(0)("NewBeneficiary")
                        Else
                            uxNewBeneficiaryName.Text = String.Empty
                        End If
                        ' Overwrites the amount set from GuranteeAmount. With GuranteeAmount 5000
                        ' and OriginalBGAmount 4000 the field shows "4000.00", and when
                        ' OriginalBGAmount is empty the field ends up blank.
                        If Not String.IsNullOrEmpty(.Rows(0)("OriginalBGAmount").ToString()) Then
                            uxGuranteeAmount.Text = Convert.ToDecimal(.Rows(0)("OriginalBGAmount")).ToString("#0.00")
                        Else
                            uxGuranteeAmount.Text = String.Empty
                        End If
                        If Not String.IsNullOrEmpty(.Rows(0)("IncreaseBGAmount").ToString()) Then
                            uxIncrementBGAmount.Text = Convert.ToDecimal(.Rows(0)("IncreaseBGAmount")).ToString("#0.00")
                        Else
                            uxIncrementBGAmount.Text = String.Empty
                        End If
                        If Not String.IsNullOrEmpty(.Rows(0)("DecreaseBGAmount").ToString()) Then
                            uxDecreaseBGAmount.Text = Convert.ToDecimal(.Rows(0)("DecreaseBGAmount")).ToString("#0.00")
                        Else
                            uxDecreaseBGAmount.Text = String.Empty
                        End If
                        If Not String.IsNullOrEmpty(.Rows(0)("NewBGAmount").ToString()) Then
                            uxNewBGAmount.Text = Convert.ToDecimal(.Rows(0)("NewBGAmount")).ToString("#0.00")
                        Else
                            uxNewBGAmount.Text = String.Empty
                        End If
                        ' Copied after formatting, so a stored NewBGAmount of 4500 reaches the
                        ' hidden field as "4500.00", and a later update sends that string.
                        uxNewBGAmounthdn.Value = uxNewBGAmount.Text
                        If Not String.IsNullOrEmpty(.Rows(0)("AmendmentCharges").ToString()) Then
                            uxAmendmentCharges.Text = Convert.ToDecimal(.Rows(0)("AmendmentCharges")).ToString("#0.00")
                        Else
                            uxAmendmentCharges.Text = String.Empty
                        End If

                        If Not String.IsNullOrEmpty(.Rows(0)("NewBGExpiryDate").ToString()) Then
                            uxNewExpiryDate.Text = .Rows(0)("NewBGExpiryDate")
                        Else
                            uxNewExpiryDate.Text = String.Empty
                        End If
                        ' The number label shows the id HTML-encoded before it is written into the
                        ' page. It reads Request("id"), while the load itself used
                        ' Request.QueryString("id").
                        uxBGApplicationNo.Text = Server.HtmlEncode(Request("id"))
                    End With
                End If
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Checking any menu radio leaves the page through a redirect that carries no query values. The
    ''' BG option reloads this same page with neither bgid nor id, which starts it in new-amendment
    ''' mode.
    ''' </summary>
    Protected Sub uxLC_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles uxLC.CheckedChanged
        Response.Redirect("~/LCAmendment.aspx?")
    End Sub
    Protected Sub uxSG_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles uxSG.CheckedChanged
        Response.Redirect("~/SG/SGAmendment.aspx?")
    End Sub
    Protected Sub uxBG_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles uxBG.CheckedChanged
        Response.Redirect("~/BG/BGAmendment.aspx?")
    End Sub
    ''' <summary>
    ''' Initialize, Clear and uxBack_Click choose between these two, and uxSearch_Click always
    ''' disables.
    ''' </summary>
    Protected Sub EnableMenuRadio()
        uxLC.Enabled = True
        uxSG.Enabled = True
        uxBG.Enabled = True
    End Sub
    Protected Sub DisableMenuRadio()
        uxLC.Enabled = False
        uxSG.Enabled = False
        uxBG.Enabled = False
    End Sub
End Class
