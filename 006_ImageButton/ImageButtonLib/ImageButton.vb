Imports System.Drawing
Imports System.Windows.Forms

''' <summary>
''' A button drawn from an ImageList: the image at UpImageIndex, the one at HoverImageIndex while the
''' mouse is over it and the one at DownImageIndex while the left button is held down on it.
''' </summary>
Public Class ImageButton
    Inherits Control

    Private hovering As Boolean
    Private pressed As Boolean

    Public Property ImageList As ImageList
    Public Property UpImageIndex As Integer
    Public Property HoverImageIndex As Integer
    Public Property DownImageIndex As Integer

    Protected Overrides ReadOnly Property DefaultSize As Size
        Get
            Return New Size(21, 20)
        End Get
    End Property

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)
        If ImageList Is Nothing Then Return
        Dim index As Integer = UpImageIndex
        If pressed Then
            index = DownImageIndex
        ElseIf hovering Then
            index = HoverImageIndex
        End If
        ImageList.Draw(e.Graphics, 0, 0, index)
    End Sub

    Protected Overrides Sub OnMouseEnter(e As EventArgs)
        hovering = True
        Invalidate()
        MyBase.OnMouseEnter(e)
    End Sub

    Protected Overrides Sub OnMouseLeave(e As EventArgs)
        hovering = False
        Invalidate()
        MyBase.OnMouseLeave(e)
    End Sub

    Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
        If e.Button = MouseButtons.Left Then
            pressed = True
            Invalidate()
        End If
        MyBase.OnMouseDown(e)
    End Sub

    Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
        pressed = False
        Invalidate()
        MyBase.OnMouseUp(e)
    End Sub
End Class
