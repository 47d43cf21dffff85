''' <summary>
''' Jobs 4 to 12: saving, searching, opening, updating, deleting and cancelling amendments, the
''' product switch, and service failures, each run through the page as the host serves it. Every
''' test starts with no amendments: the constructor deletes them through the page.
''' </summary>
<Collection("Site")>
Public Class AmendmentTests
    ''' <summary>
    ''' xUnit makes a new instance for each test, so this runs before each one. It deletes the first
    ''' listed amendment through the page until the search list shows none, and throws if the same
    ''' id is still listed rather than looping forever.
    ''' </summary>
    Public Sub New()
        Dim id As String = FindAmendment("")
        Do While id IsNot Nothing
            ' Opening with openmode=select puts the page in edit mode, where the delete button is
            ' enabled.
            Call New Browser().Open("?openmode=select&id=" & id).Click("uxDelete")
            Dim remaining As String = FindAmendment("")
            If remaining = id Then Throw New InvalidOperationException("Amendment " & id & " was not deleted.")
            id = remaining
        Loop
    End Sub

    ''' <summary>Types an amendment of the guarantee into the page and saves it.</summary>
    Private Shared Function SaveAmendment(ByVal bgid As String, ByVal name As String, ByVal increase As String, ByVal decrease As String, ByVal newAmount As String, Optional ByVal expiry As String = "31/12/2027") As Browser
        ' Typed fields replace the ones scraped from the page. The expiry goes into the date
        ' picker's inner box, and the new amount into the hidden field uxNewBGAmounthdn as the
        ' caller works it out, such as 1500000.00 plus 1000 giving 1501000.00 for guarantee 101.
        Return New Browser().Open("?bgid=" & bgid).Click("uxSave", "uxNewApplicantName", name, "uxNewApplicantAddress", "1 New Street", "uxNewBeneficiaryName", "New Beneficiary", "uxNewExpiryDate$uxDate", expiry, "uxIncrementBGAmount", increase, "uxDecreaseBGAmount", decrease, "uxNewBGAmounthdn", newAmount, "uxAmendmentCharges", "250")
    End Function

    ''' <summary>The id of the search list's amendment for the applicant name ("" for any), or Nothing.</summary>
    Private Shared Function FindAmendment(ByVal name As String) As String
        Dim list As String = New Browser().Open("").Click("uxSearch").Html
        ' Captures the id from a row's open link, then needs a cell equal to the escaped name
        ' within the same row, since the lookahead stops at </tr>. With name "" that cell is
        ' dropped and the first listed id is returned; Singleline lets the match cross line
        ' breaks.
        Dim found As Match = Regex.Match(list, "openmode=select&id=(\d+)&[^<]*'>(?:(?!</tr>).)*<td>" & If(name = "", "", Regex.Escape(name) & "</td>"), RegexOptions.Singleline)
        Return If(found.Success, found.Groups(1).Value, Nothing)
    End Function

    <Fact>
    Public Sub SaveStoresTheAmendmentAndClearsTheForm()
        Dim page As Browser = SaveAmendment("101", "Saved Applicant", "1000", "0.00", "1501000.00")

        Assert.Equal({"Record saved successfully."}, page.Alerts())
        Assert.Equal("", page.Value("uxApplicantName"))
        Assert.Equal("", page.Value("uxNewApplicantName"))
        Assert.NotNull(FindAmendment("Saved Applicant"))
    End Sub

    <Fact>
    Public Sub SaveWithoutAnIncreaseOrADecreaseKeepsTheForm()
        ' An increase of "" and a decrease of 0.00 both count as zero, so nothing is stored and
        ' the form keeps guarantee 101's applicant.
        Dim page As Browser = SaveAmendment("101", "Unsaved Applicant", "", "0.00", "")

        Assert.Equal({"Please Enter the Increase BG Amount or Decrease BG Amount."}, page.Alerts())
        Assert.Equal("Northwind Traders Ltd", page.Value("uxApplicantName"))
        Assert.Equal("Unsaved Applicant", page.Value("uxNewApplicantName"))
        Assert.Null(FindAmendment("Unsaved Applicant"))
    End Sub

    <Fact>
    Public Sub SearchListsTheAmendmentsAndEmptiesTheListWhenThereAreNone()
        ' Guarantee 102's amount 45000.50 less 500.25 gives 44500.25, the new amount the list must
        ' show.
        SaveAmendment("102", "Listed Applicant", "0.00", "500.25", "44500.25", "30/11/2027")
        Dim list As Browser = New Browser().Open("").Click("uxSearch")

        Assert.Empty(list.Alerts())
        Assert.False(list.Enabled("uxBG"))
        Assert.Contains("<th class=""grid-1"" align=""left"" scope=""col"">Beneficiary Name</th>", list.Html)
        Assert.Matches("<td>Listed Applicant</td><td>New Beneficiary</td><td>45000.50</td><td>44500.25</td><td>30/11/2027</td>", list.Html)

        Call New Browser().Open("?openmode=select&id=" & FindAmendment("Listed Applicant")).Click("uxDelete")
        ' Back returns the same browser to the form, so the next search runs with no amendments
        ' left.
        list.Click("uxBack").Click("uxSearch")

        Assert.Equal({"Record does not exists."}, list.Alerts())
        Assert.DoesNotContain("Listed Applicant", list.Html)
    End Sub

    <Fact>
    Public Sub TheSearchListsSecondPageShowsTheEleventhAmendment()
        ' Eleven saves overfill a list page of ten rows, so the eleventh appears only on page two.
        For i As Integer = 1 To 11
            SaveAmendment("101", "Paged Applicant " & i, "1000", "0.00", "1501000.00")
        Next
        Dim list As Browser = New Browser().Open("").Click("uxSearch")
        Assert.Equal(10, Regex.Matches(list.Html, "openmode=select&id=").Count)
        Assert.DoesNotContain("<td>Paged Applicant 11</td>", list.Html)

        ' Posts back as the grid's pager link does, with the argument Page$2; the status check
        ' makes sure paging does not fail.
        list.PostBack("uxBGApplicationGrid", "Page$2")

        Assert.Equal(HttpStatusCode.OK, list.Response.StatusCode)
        Assert.Equal(1, Regex.Matches(list.Html, "openmode=select&id=").Count)
        Assert.Contains("<td>Paged Applicant 11</td>", list.Html)
        Assert.False(list.Enabled("uxBG"))
    End Sub

    <Fact>
    Public Sub BackUnlocksTheProductsOnlyInNewRecordMode()
        Dim page As Browser = New Browser().Open("").Click("uxSearch").Click("uxBack")
        Assert.True(page.Enabled("uxSave"))
        Assert.True(page.Enabled("uxLC"))

        SaveAmendment("101", "Back Applicant", "1000", "0.00", "1501000.00")
        ' Opening an amendment first puts the page in edit mode, so Back must restore Update and
        ' keep the LC product locked.
        page = New Browser().Open("?openmode=select&id=" & FindAmendment("Back Applicant")).Click("uxSearch").Click("uxBack")
        Assert.True(page.Enabled("uxUpdate"))
        Assert.False(page.Enabled("uxLC"))
    End Sub

    <Fact>
    Public Sub OpeningAnAmendmentShowsItInEditMode()
        SaveAmendment("101", "Opened Applicant", "1000", "0.00", "1501000.00")
        Dim id As String = FindAmendment("Opened Applicant")
        ' Empty Source and MenuCaption values must not stop the page from opening.
        Dim page As Browser = New Browser().Open("?openmode=select&id=" & id & "&Source=&MenuCaption=")

        Assert.Empty(page.Alerts())
        Assert.False(page.Enabled("uxSave"))
        Assert.True(page.Enabled("uxUpdate"))
        Assert.True(page.Enabled("uxDelete"))
        Assert.False(page.Enabled("uxBG"))
        Assert.Equal("Bank Guarantee Application Number :", page.Value("uxlBGApplicationId"))
        ' The number label shows the amendment id, while uxBGApplicationID keeps the guarantee's
        ' id 101.
        Assert.Equal(id, page.Value("uxBGApplicationNo"))
        Assert.Equal("101", page.Value("uxBGApplicationID"))
        Assert.Equal("Opened Applicant", page.Value("uxNewApplicantName"))
        Assert.Equal("31/12/2027", page.Value("uxNewExpiryDate_uxDate"))
        Assert.Equal("1500000.00", page.Value("uxGuranteeAmount"))
        Assert.Equal("1000.00", page.Value("uxIncrementBGAmount"))
        Assert.Equal("1501000.00", page.Value("uxNewBGAmount"))
        Assert.Equal("1501000.00", page.Value("uxNewBGAmounthdn"))
    End Sub

    <Fact>
    Public Sub UpdateChangesTheAmendmentAndKeepsItsNewAmount()
        SaveAmendment("101", "Old Applicant", "1000", "0.00", "1501000.00")
        Dim id As String = FindAmendment("Old Applicant")
        ' Only the name and charges are typed; every other field is posted back as shown, so the
        ' increase of 1000 and the new amount 1501000.00 go back unchanged.
        Dim page As Browser = New Browser().Open("?openmode=select&id=" & id).Click("uxUpdate", "uxNewApplicantName", "Updated Applicant", "uxAmendmentCharges", "300")

        Assert.Equal({"Record updated successfully."}, page.Alerts())
        Assert.True(page.Enabled("uxUpdate"))
        Assert.False(page.Enabled("uxSave"))
        ' A fresh browser reads what was stored rather than what the form echoed back.
        page = New Browser().Open("?openmode=select&id=" & id)
        Assert.Equal("Updated Applicant", page.Value("uxNewApplicantName"))
        Assert.Equal("300.00", page.Value("uxAmendmentCharges"))
        Assert.Equal("1501000.00", page.Value("uxNewBGAmount"))
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheAmendmentAndClearsTheForm()
        SaveAmendment("101", "Deleted Applicant", "1000", "0.00", "1501000.00")
        Dim page As Browser = New Browser().Open("?openmode=select&id=" & FindAmendment("Deleted Applicant")).Click("uxDelete")

        Assert.Equal({"Record deleted successfully."}, page.Alerts())
        Assert.Equal("", page.Value("uxNewApplicantName"))
        Assert.True(page.Enabled("uxSave"))
        Assert.Null(FindAmendment("Deleted Applicant"))
    End Sub

    <Fact>
    Public Sub CancelClearsTheFormIntoNewRecordMode()
        SaveAmendment("101", "Cancelled Applicant", "1000", "0.00", "1501000.00")
        Dim page As Browser = New Browser().Open("?openmode=select&id=" & FindAmendment("Cancelled Applicant")).Click("uxCancel")

        Assert.Empty(page.Alerts())
        Assert.Equal("", page.Value("uxApplicantName"))
        Assert.Equal("", page.Value("uxNewApplicantName"))
        Assert.True(page.Enabled("uxSave"))
        Assert.False(page.Enabled("uxUpdate"))
        Assert.False(page.Enabled("uxDelete"))
        ' An invisible control is not rendered, so its tag is missing in new-record mode.
        Assert.Null(page.Tag("uxlBGApplicationId"))
        Assert.True(page.Enabled("uxLC"))
    End Sub

    <Theory>
    <InlineData("uxLC", "/LCAmendment.aspx?")>
    <InlineData("uxSG", "/SG/SGAmendment.aspx?")>
    Public Sub PickingAnotherProductOpensItsAmendmentPage(ByVal radio As String, ByVal target As String)
        Dim page As Browser = New Browser().Open("").Pick(radio)

        ' The client does not follow redirects, so the 302 answer and its Location header can be
        ' checked.
        Assert.Equal(HttpStatusCode.Found, page.Response.StatusCode)
        Assert.EndsWith(target, page.Response.Headers.Location.ToString())
    End Sub

    <Fact>
    Public Sub AServiceFailureIsShownAsAMessage()
        ' The expiry "someday" is not a date that the service's exact dd/MM/yyyy parse accepts.
        ' The page must still answer 200, show one message, keep the typed name and store nothing.
        Dim page As Browser = SaveAmendment("101", "Failed Applicant", "1000", "0.00", "1501000.00", "someday")

        Assert.Equal(HttpStatusCode.OK, page.Response.StatusCode)
        Assert.Single(page.Alerts())
        Assert.Equal("Failed Applicant", page.Value("uxNewApplicantName"))
        Assert.Null(FindAmendment("Failed Applicant"))
    End Sub
End Class
