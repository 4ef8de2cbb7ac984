Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace Pelravia.WebLibrary

    Public Enum eControlState
        [Default]
        Disabled
        Enabled
    End Enum

    Public NotInheritable Class PageHelper

        ''' <summary>
        ''' Default puts each control back to its empty state: a list to its first item, a text box's
        ''' or label's text emptied. Disabled and Enabled set Enabled.
        ''' </summary>
        Public Shared Sub ResetControls(ByVal state As eControlState, ByVal ParamArray controls() As WebControl)
            For Each ctrl As WebControl In controls
                If state <> eControlState.Default Then
                    ctrl.Enabled = (state = eControlState.Enabled)
                ElseIf TypeOf ctrl Is ListControl Then
                    DirectCast(ctrl, ListControl).ClearSelection()
                ElseIf TypeOf ctrl Is ITextControl Then
                    DirectCast(ctrl, ITextControl).Text = String.Empty
                End If
            Next
        End Sub

    End Class

End Namespace
