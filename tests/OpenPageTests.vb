''' <summary>Jobs 1 and 2: opening the page, and picking a guarantee from its list.</summary>
<Collection("Site")>
Public Class OpenPageTests
    <Fact>
    Public Sub OpensInNewRecordModeWithTheGuaranteesOfStatusOne()
        ' With no query the page opens in new-record mode. Of the three action buttons only Save
        ' is enabled, the delete button carries its confirm script, BG is the checked product, and
        ' the amendment-number caption and label are not rendered.
        Dim page As Browser = New Browser().Open("")

        Assert.Equal(HttpStatusCode.OK, page.Response.StatusCode)
        Assert.True(page.Enabled("uxSave"))
        Assert.False(page.Enabled("uxUpdate"))
        Assert.False(page.Enabled("uxDelete"))
        Assert.Contains("return confirm(", page.Tag("uxDelete"))
        Assert.All({"uxLC", "uxSG", "uxBG"}, Sub(radio) Assert.True(page.Enabled(radio)))
        Assert.Contains("checked=", page.Tag("uxBG"))
        Assert.Null(page.Tag("uxlBGApplicationId"))
        Assert.Null(page.Tag("uxBGApplicationNo"))
        Assert.Contains("var _bgpage = ""BGAmendment.aspx?""", page.Html)
        ' Quotes inside the link's href are encoded as &#39;; guarantees 101 and 102 are listed
        ' and 103 is not.
        Assert.Contains("href=""javascript:location.href = _bgpage + &#39;bgid=101&#39;;""", page.Html)
        Assert.Contains("_bgpage + &#39;bgid=102&#39;", page.Html)
        Assert.DoesNotContain("bgid=103", page.Html)
    End Sub

    <Fact>
    Public Sub PickingAGuaranteeFillsItsFieldsAsTheCodeFormatsThem()
        ' Picking guarantee 102 fills the form. Dates come back as dd/MM/yyyy in each date
        ' picker's inner box, and amounts with two decimals, such as 80000.00 and 0.75.
        Dim page As Browser = New Browser().Open("?bgid=102")

        Assert.Empty(page.Alerts())
        Assert.Equal("102", page.Value("uxBGApplicationID"))
        Assert.Equal("Contoso Builders", page.Value("uxApplicantName"))
        Assert.Equal("4 Ring Road, Pune", page.Value("uxApplicantAddress"))
        Assert.Equal("01/06/2026", page.Value("uxSanctionDate_uxDate"))
        Assert.Equal("31/05/2027", page.Value("uxExpiryDate_uxDate"))
        Assert.Equal("80000.00", page.Value("uxLimitSanctioned"))
        Assert.Equal("USD", page.Value("uxCurrency"))
        Assert.Equal("15.00", page.Value("uxMargin"))
        Assert.Equal("0.75", page.Value("uxCommission"))
        Assert.Equal("Cash margin", page.Value("uxMarginDetails"))
        Assert.Equal("State Highways Authority", page.Value("uxBeneficiaryName"))
        Assert.Equal("BG/2026/0102", page.Value("uxBGNo"))
        Assert.Equal("Financial", page.Value("uxBgType"))
        Assert.Equal("Advance payment guarantee", page.Value("uxPurpose"))
        Assert.Equal("45000.50", page.Value("uxGuranteeAmount"))
    End Sub

    <Fact>
    Public Sub AnUnknownGuaranteeShowsTheLoadErrorAsAMessage()
        ' No guarantee 999 exists, so the load finds no row; the page must answer 200 with a
        ' single message and leave the fields empty.
        Dim page As Browser = New Browser().Open("?bgid=999")

        Assert.Equal(HttpStatusCode.OK, page.Response.StatusCode)
        Assert.Single(page.Alerts())
        Assert.Equal("", page.Value("uxApplicantName"))
    End Sub
End Class
