Option Compare Text
Option Explicit On

Partial Public Class ShowImage
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        ' &H100 and &H104 are WM_KEYDOWN and WM_SYSKEYDOWN, so Escape acts when pressed and also
        ' when held with Alt, but not on release.
        If msg.Msg = &H100 Or msg.Msg = &H104 Then
            Select Case keyData
                Case Keys.Escape
                    ' Disposing the form is how Escape closes the window.
                    Me.Dispose()
            End Select
        End If
        ' Assigning to the function name sets the return value; every key, Escape included, is
        ' still passed to the base handler.
        ProcessCmdKey = MyBase.ProcessCmdKey(msg, keyData)       ' Call Forms ProcessCmdKey Method to process all other keys
    End Function

    Dim HeightMargin, WidthMargin As Integer

    Dim WH As Double

    Private Sub ShowImage_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' These margins are the border and title bar around the client area, used later to turn a
        ' picture size back into a window size.
        HeightMargin = Me.Height - ClientSize.Height
        WidthMargin = Me.Width - ClientSize.Width

        ' The picture must already be assigned before Load. For an 800x600 image, WH is 1.333.
        WH = ImageBox.Image.Width / ImageBox.Image.Height

        ' Seeding the stored size means a tick changes nothing until the window is actually
        ' resized.
        CurrHeight = Me.Height
        CurrWidth = Me.Width

        ' The first tick comes after 10 ms, then the tick slows itself to every 2 seconds.
        Timer1.Enabled = True
        Timer1.Interval = 10
    End Sub


    'tick event: resize the picturebox and scroll
    Dim CurrHeight, CurrWidth As Integer
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Resizing is polled, so a drag is only fitted once the next tick comes round.
        Timer1.Interval = 2000

        ' If the window state is set to MAximized, do nothing
        ' If we have just resized down to normal, we want to 
        ' restore the picture box to 0,0. This is done easily by 
        ' setting it to scale mode.
        ' In all other cases assume the user wishes to resize
        ' the window.
        ' Fill the form and make adjustments depending if the picture is to wide or to high

        If Me.WindowState = FormWindowState.Maximized Then
            ' No need to do anything
        ElseIf Me.WindowState = FormWindowState.Normal Then
            ' Resized down to Normal
            ' If there are no changes in the forms size
            ' if not:
            ' Set pastebox to top left corner
            ' Set form back to defined smallest size
            ' Start to check wether we can enlarge it or not
            If CurrHeight <> Me.Height OrElse CurrWidth <> Me.Width Then

                ' Clear the scroll state left from a maximized view before fitting.
                ImageBox.Top = 0
                ImageBox.Left = 0
                Me.AutoScrollMinSize = New Size(0, 0)
                Me.AutoScroll = False

                If CurrHeight <> Me.Height OrElse CurrWidth <> Me.Width Then
                    ' Store the Height And the Width 
                    ' If one decreased the
                    ' other must decrease aswell.
                    ' Checking the if the current hight or width is smaller up to this point
                    ' If so, we're dealing with two cases:
                    ' 1. The user has just clicked on the max button
                    ' 2. The user has clicket on the lower right corner
                    ' and started to drag it inwards.
                    If CurrHeight <= Me.Height AndAlso _
                        CurrWidth <= Me.Width Then

                        ' the user wants to enlarge the form
                        ' if the picture is to wide to fit
                        ' If we take the change in width and 
                        ' apply it to the height with the form's aspect ratio
                        ' when this exeeds the change in height
                        ' then the height therefore we should lock height and 
                        ' scale width. Otherwise we should lock width and scale
                        ' height.
                        ' Declare Aspect ratio of the Form

                        If CType(ClientSize.Width, Double) / ClientSize.Height > WH Then
                            ' When enlarging, the picture covers the client area. For a 400x200
                            ' client and WH 1.333, the picture becomes 400x300.
                            ImageBox.Width = ClientSize.Width
                            ImageBox.Height = ClientSize.Width / WH
                        Else
                            ImageBox.Height = ClientSize.Height
                            ImageBox.Width = ClientSize.Height * WH
                        End If

                    Else
                        ' the user wants to decrease the form
                        ' Assume some sort of scroll is available
                        ' if size is changed down.
                        ' In order to support that remember to check sizes
                        ' for each scroll and compute distance to top
                        ' and left for each scroll
                        If CurrHeight >= Me.Height AndAlso _
                            CurrWidth >= Me.Width Then

                            ' When shrinking, the picture fits inside the client area. For a
                            ' 400x200 client, the picture becomes 267x200.
                            If ClientSize.Width / ClientSize.Height > WH Then
                                ImageBox.Height = ClientSize.Height
                                ImageBox.Width = ClientSize.Height * WH
                            Else
                                ImageBox.Width = ClientSize.Width
                                ImageBox.Height = ClientSize.Width / WH
                            End If
                        Else

                            ' the user has dragged the window with one mouse click.
                            ' Just do the same thing again

                            If ClientSize.Width / ClientSize.Height > WH Then
                                ImageBox.Height = ClientSize.Height
                                ImageBox.Width = ClientSize.Height * WH
                            Else
                                ImageBox.Width = ClientSize.Width
                                ImageBox.Height = ClientSize.Width / WH
                            End If
                        End If
                    End If
                End If

                ' Snap the window so the client area equals the picture size.
                Me.Width = ImageBox.Width + WidthMargin
                Me.Height = ImageBox.Height + HeightMargin

                Dim WorkingArea As Rectangle = Screen.PrimaryScreen.WorkingArea
                ' Only the primary screen's working area is checked.
                If Me.Width > WorkingArea.Width OrElse Me.Height > WorkingArea.Height Then
                    Me.AutoScroll = True
                End If

                ' Storing the snapped size keeps the window's own resize from counting as a user
                ' change on the next tick.
                CurrHeight = Me.Height
                CurrWidth = Me.Width
                Me.Invalidate()
            End If
        Else
            ' do nothing this leads to multiple setup of the window
            ' which needless call the resize function
        End If
    End Sub

    ' Handle the case which a user presses the maximize button
    ' in this case the picure should be enlarged to fill the
    ' forms entire space.
    Dim CurrWindowState As FormWindowState
    Private Sub ShowImage_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        If Me.WindowState = FormWindowState.Maximized Then
            ' With StretchImage, matching the box to the image shows it at 1:1.
            ImageBox.Width = ImageBox.Image.Width
            ImageBox.Height = ImageBox.Image.Height
            ImageBox.Top = 0
            ImageBox.Left = 0

            Dim NewLeft, NewTop As Integer

            ' For a 1920 wide client and an 800 wide image, the offset is 560; a negative offset
            ' pins the picture to the left edge and leaves it to scrolling.
            NewLeft = (ClientSize.Width - ImageBox.Image.Width) / 2
            If ImageBox.Left <> NewLeft AndAlso NewLeft > 0 Then
                ImageBox.Left = NewLeft
            ElseIf ImageBox.Left <> NewLeft Then
                ImageBox.Left = 0
            End If

            NewTop = (ClientSize.Height - ImageBox.Image.Height) / 2
            If ImageBox.Top <> NewTop AndAlso NewTop > 0 Then
                ImageBox.Top = NewTop
            ElseIf ImageBox.Top <> NewTop Then
                ImageBox.Top = 0
            End If

            Me.AutoScroll = True
            ' The scroll range equals the full image size.
            Me.AutoScrollMinSize = New Size((ImageBox.Image.Width * 1), (ImageBox.Image.Height * 1))
            ' Remembering Maximized lets a later restore to Normal be detected below.
            CurrWindowState = FormWindowState.Maximized
            Me.Invalidate()
        End If
        If CurrWindowState = FormWindowState.Maximized AndAlso _
            Me.WindowState = FormWindowState.Normal Then
            ImageBox.Top = 0
            ImageBox.Left = 0
            CurrHeight = Integer.MaxValue
            CurrWidth = Integer.MaxValue
            CurrWindowState = FormWindowState.Normal
        End If
    End Sub

   
End Class
