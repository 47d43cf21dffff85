Namespace ASP
    ''' <summary>
    ''' The date picker (~/UserControls/PelraviaDatePicker.ascx): a box for a date as dd/MM/yyyy and
    ''' a required-field validator whose message goes to the page's validation summary.
    ''' </summary>
    Public Class usercontrols_tssipldatepicker_ascx
        Inherits UserControl

        ''' <summary>
        ''' The ID uxDate makes the rendered box's name end in $uxDate and its id in _uxDate within
        ''' the host control, which is how forms post the date and tests read it; MaxLength 10 fits
        ''' dd/MM/yyyy exactly.
        ''' </summary>
        Protected uxDate As TextBox
        Protected uxvDate As RequiredFieldValidator

        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            uxDate = New TextBox With {.ID = "uxDate", .CssClass = "input", .MaxLength = 10}
            ' The validator finds the box by the ID uxDate in this same control. It starts
            ' disabled, so a date is optional until RequiredField is set, and Display None keeps
            ' its message out of the control itself.
            uxvDate = New RequiredFieldValidator With {.ID = "uxvDate", .ControlToValidate = "uxDate", .Display = ValidatorDisplay.None, .Enabled = False}
            Controls.Add(uxDate)
            Controls.Add(uxvDate)
        End Sub

        Public Property Text As String
            Get
                Return uxDate.Text
            End Get
            Set(ByVal value As String)
                uxDate.Text = value
            End Set
        End Property

        ''' <summary>
        ''' Only the box is switched; whether the date is required stays with RequiredField.
        ''' </summary>
        Public Property Enabled As Boolean
            Get
                Return uxDate.Enabled
            End Get
            Set(ByVal value As Boolean)
                uxDate.Enabled = value
            End Set
        End Property

        Public Property RequiredField As Boolean
            Get
                Return uxvDate.Enabled
            End Get
            Set(ByVal value As Boolean)
                uxvDate.Enabled = value
            End Set
        End Property

        Public Property ErrorMessage As String
            Get
                Return uxvDate.ErrorMessage
            End Get
            Set(ByVal value As String)
                uxvDate.ErrorMessage = value
            End Set
        End Property
    End Class
End Namespace
