Namespace Pelravia.WebLibrary
    ''' <summary>
    ''' The states that PageHelper.ResetControls puts controls into.
    ''' </summary>
    Public Enum eControlState
        ''' <summary>Empties a box or a label.</summary>
        Blank
        ''' <summary>Makes a button unusable.</summary>
        [ReadOnly]
        ''' <summary>Makes a control usable.</summary>
        Enabled
        ''' <summary>Shows a control.</summary>
        Visible
        ''' <summary>
        ''' Hides a control, as new-record mode does with the amendment-number caption and label.
        ''' </summary>
        NoBorder
    End Enum

    Public Class PageHelper
        Public Shared Sub ResetControls(ByVal state As eControlState, ByVal ParamArray controls As Control())
            For Each ctrl As Control In controls
                Select Case state
                    Case eControlState.Blank
                        CType(ctrl, ITextControl).Text = String.Empty
                    Case eControlState.ReadOnly, eControlState.Enabled
                        CType(ctrl, WebControl).Enabled = (state = eControlState.Enabled)
                    Case Else
                        ctrl.Visible = (state = eControlState.Visible)
                End Select
            Next
        End Sub
    End Class
End Namespace
