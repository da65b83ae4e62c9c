Option Strict On
Option Explicit On

''' <summary>
''' A colour swatch: a click opens the colour dialog, and a colour the user picks raises
''' ColorChanged. Setting Color from code raises nothing.
''' </summary>
Public Class ColorPicker
    Inherits UserControl

    Public Event ColorChanged As EventHandler
    Private fColor As Color = Color.White
    Private fTextDisplayed As Boolean = True

    Public Property Color() As Color
        Get
            Return fColor
        End Get
        Set(ByVal Value As Color)
            fColor = Value
            Invalidate()
        End Set
    End Property

    Public Property TextDisplayed() As Boolean
        Get
            Return fTextDisplayed
        End Get
        Set(ByVal Value As Boolean)
            fTextDisplayed = Value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' A readable fore colour on the given background: White on dark colours, Black on light ones.
    ''' </summary>
    Public Shared Function GetInvertedColor(ByVal c As Color) As Color
        If 0.299 * c.R + 0.587 * c.G + 0.114 * c.B < 128 Then Return Color.White
        Return Color.Black
    End Function

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        e.Graphics.Clear(fColor)
        If fTextDisplayed Then
            Using b As New SolidBrush(GetInvertedColor(fColor))
                e.Graphics.DrawString(fColor.Name, Font, b, 0, 0)
            End Using
        End If
    End Sub

    Protected Overrides Sub OnClick(ByVal e As EventArgs)
        MyBase.OnClick(e)
        Using dlg As New ColorDialog
            dlg.Color = fColor
            If dlg.ShowDialog(Me) = DialogResult.OK Then
                Color = dlg.Color
                RaiseEvent ColorChanged(Me, EventArgs.Empty)
            End If
        End Using
    End Sub
End Class
