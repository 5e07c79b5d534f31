Imports System.Drawing
Imports System.Windows.Forms
Imports Xunit

Public Class ImageButtonTests

    ''' <summary>
    ''' The On* handlers are protected, so reflection calls them to simulate the mouse without real
    ''' input.
    ''' </summary>
    Private Shared Sub Mouse(button As Control, handler As String, ParamArray args As Object())
        GetType(Control).GetMethod(handler, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(button, args)
    End Sub

    ''' <summary>
    ''' Renders the control off screen and samples pixel (10, 10), which lies inside the 21×20 image
    ''' drawn at (0, 0).
    ''' </summary>
    Private Shared Function Shown(button As Control) As Color
        Using picture As New Bitmap(button.Width, button.Height)
            button.DrawToBitmap(picture, New Rectangle(0, 0, button.Width, button.Height))
            Return picture.GetPixel(10, 10)
        End Using
    End Function

    <Fact>
    Public Sub ImageButtonShowsUpHoverAndDownImages()
        Using form As New Form1()
            form.Show()
            Dim button As ImageButtonLib.ImageButton = CType(form.Controls("ImageButton1"), ImageButtonLib.ImageButton)
            ' The designer's ImageList has 9 images.
            Assert.Equal(9, button.ImageList.Images.Count)

            ' Solid colours let each index be known by its pixel: 0 red, 1 lime, 2 blue, and so
            ' on.
            Dim colours As New ImageList() With {.ImageSize = New Size(21, 20), .ColorDepth = ColorDepth.Depth32Bit}
            For Each colour As Color In {Color.Red, Color.Lime, Color.Blue, Color.Yellow, Color.Magenta, Color.Cyan, Color.White, Color.Black, Color.Gray}
                Dim image As New Bitmap(21, 20)
                Using g As Graphics = Graphics.FromImage(image)
                    g.Clear(colour)
                End Using
                colours.Images.Add(image)
            Next
            button.ImageList = colours
            Dim down As New MouseEventArgs(MouseButtons.Left, 1, 10, 10, 0)

            ' Blue at rest, lime on hover and red when down mean the form sets UpImageIndex 2,
            ' HoverImageIndex 1 and DownImageIndex 0.
            Assert.Equal(Color.Blue.ToArgb(), Shown(button).ToArgb())
            Mouse(button, "OnMouseEnter", EventArgs.Empty)
            Assert.Equal(Color.Lime.ToArgb(), Shown(button).ToArgb())
            Mouse(button, "OnMouseDown", down)
            Assert.Equal(Color.Red.ToArgb(), Shown(button).ToArgb())
            Mouse(button, "OnMouseUp", down)
            ' The pointer is still over the button after the release, so the hover image returns,
            ' not the up image.
            Assert.Equal(Color.Lime.ToArgb(), Shown(button).ToArgb())
            Mouse(button, "OnMouseLeave", EventArgs.Empty)
            Assert.Equal(Color.Blue.ToArgb(), Shown(button).ToArgb())
        End Using
    End Sub

End Class
