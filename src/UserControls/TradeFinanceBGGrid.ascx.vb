Namespace ASP
    ''' <summary>
    ''' The guarantee list (~/UserControls/TradeFinanceBGGrid.ascx): the guarantees of one status,
    ''' each linked to the page that the host page names in its _bgpage script variable.
    ''' </summary>
    Public Class usercontrols_tradefinancebggrid_ascx
        Inherits UserControl

        Protected uxBGGrid As GridView

        ''' <summary>
        ''' Must be set before OnLoad runs, since it is the status filter passed to Load_BGGrid
        ''' along with the session's organisation element.
        ''' </summary>
        Public Property BGStatus As String

        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            uxBGGrid = New GridView With {.ID = "uxBGGrid", .AutoGenerateColumns = False, .Width = New Unit(760.0, UnitType.Pixel)}
            uxBGGrid.HeaderStyle.CssClass = "grid-1"
            ' The link runs script that joins the page's _bgpage variable with the id. For
            ' BGApplicationId 101 and _bgpage "BGAmendment.aspx?", the browser goes to
            ' BGAmendment.aspx?bgid=101; if the host page does not define _bgpage, the link fails
            ' in the browser.
            uxBGGrid.Columns.Add(New HyperLinkField With {.HeaderText = "BG No", .DataTextField = "BGNo", .DataNavigateUrlFields = {"BGApplicationId"}, .DataNavigateUrlFormatString = "javascript:location.href = _bgpage + 'bgid={0}';"})
            uxBGGrid.Columns.Add(New BoundField With {.HeaderText = "Applicant Name", .DataField = "ApplicantName"})
            uxBGGrid.Columns.Add(New BoundField With {.HeaderText = "Beneficiary", .DataField = "Beneficiary"})
            ' GuranteeAmount must match the data's column name as spelled; the format gives two
            ' decimals, so 45000.5 is shown as 45000.50.
            uxBGGrid.Columns.Add(New BoundField With {.HeaderText = "Amount", .DataField = "GuranteeAmount", .HtmlEncode = False, .DataFormatString = "{0:#0.00}"})
            uxBGGrid.Columns.Add(New BoundField With {.HeaderText = "Expiry Date", .DataField = "ExpiryDate", .HtmlEncode = False, .DataFormatString = "{0:dd/MM/yyyy}"})
            Controls.Add(uxBGGrid)
        End Sub

        Protected Overrides Sub OnLoad(ByVal e As EventArgs)
            MyBase.OnLoad(e)
            ' The service is queried only on the first request, so postbacks don't load the list
            ' again.
            If Not IsPostBack Then
                Dim lClient As New MelleLio.WsHelpDesk.Proxy.RequestClient
                uxBGGrid.DataSource = lClient.Load_BGGrid(BGStatus, MelleLio.Classes.SessionHelper.SelectedAccountOrgElementId)
                uxBGGrid.DataBind()
            End If
        End Sub
    End Class
End Namespace
