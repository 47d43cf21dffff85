Namespace MelleLio.Classes
    ''' <summary>
    ''' The signed-in user and the selected account's organisation element, which sign-in and
    ''' account selection keep in the session.
    ''' </summary>
    Public Class SessionHelper
        Public Shared ReadOnly Property User As SignedInUser
            Get
                Return CType(HttpContext.Current.Session("User"), SignedInUser)
            End Get
        End Property

        Public Shared ReadOnly Property SelectedAccountOrgElementId As Integer
            Get
                Return CInt(HttpContext.Current.Session("SelectedAccountOrgElementId"))
            End Get
        End Property
    End Class

    Public Class SignedInUser
        Public Property UserId As Integer
    End Class
End Namespace
