' Stand-in for the host's SAS.SharedUI.Controls assembly: the colour selector, a small button that
' shows its current colour and, when clicked, lets the user choose another in a colour dialog.

Namespace SAS.SharedUI.Controls

    Public Class SASColorSelectorColorSelectedEventArgs
        Inherits EventArgs

        Public Sub New(ByVal color As Color)
            RGBColorValue = color
        End Sub

        Public ReadOnly Property RGBColorValue() As Color
    End Class

    Public Class SASColorSelector
        Inherits Button

        Public Event ColorSelected(ByVal sender As Object, ByVal csea As SASColorSelectorColorSelectedEventArgs)

        Public Property ThemesEnabled() As Boolean

        Public Sub New()
            ' A colour that was never chosen is stored as 0, which is transparent.
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        End Sub

        ''' <summary>Shows the colour without raising ColorSelected.</summary>
        Public Sub SetCurColor(ByVal color As Color)
            BackColor = color
        End Sub

        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            MyBase.OnClick(e)
            Using dialog As New ColorDialog With {.Color = BackColor}
                If dialog.ShowDialog(Me) = DialogResult.OK Then
                    BackColor = dialog.Color
                    RaiseEvent ColorSelected(Me, New SASColorSelectorColorSelectedEventArgs(dialog.Color))
                End If
            End Using
        End Sub
    End Class

End Namespace
