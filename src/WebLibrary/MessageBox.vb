Namespace Pelravia.WebLibrary.UserControls
    ''' <summary>
    ''' Messages to the user of the page that handles the current request, shown by the browser.
    ''' </summary>
    Public Class MessageBox
        ''' <summary>
        ''' Shows the text in an alert once the page has loaded in the browser.
        ''' </summary>
        Public Shared Sub Show(ByVal text As String)
            Dim page As Page = CType(HttpContext.Current.Handler, Page)
            page.ClientScript.RegisterStartupScript(GetType(MessageBox), text, "alert('" & HttpUtility.JavaScriptStringEncode(text) & "');", True)
        End Sub

        ''' <summary>
        ''' Makes the button ask the user to confirm before it posts the page.
        ''' </summary>
        Public Shared Sub AddDeleteConfirmation(ByVal button As Button)
            button.OnClientClick = "return confirm('Are you sure you want to delete this record?');"
        End Sub
    End Class
End Namespace
