' Shows a borderless-style info window with rounded top corners that can be dragged by its
' title-bar picture. The window's clip region is built once at load. Mouse down on the picture
' records the grab point and sets isMoving, mouse move shifts the form while it is set, and mouse
' up clears it.
Imports System.Drawing.Drawing2D

Public Class UDIMoreInfo

    Dim isMoving As Boolean
    Dim basePosition As System.Drawing.Point

    Private Sub UDIMoreInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim shape As New GraphicsPath

        ' One-pixel strips narrow the top seven rows to cut the corners. For example, row 0 spans
        ' x 7 to Width-8, and from row 7 down the form is a full rectangle.
        shape.AddRectangle(New Rectangle(7, 0, Me.Width - 14, 1))
        shape.AddRectangle(New Rectangle(5, 1, Me.Width - 10, 1))
        shape.AddRectangle(New Rectangle(4, 2, Me.Width - 8, 1))
        shape.AddRectangle(New Rectangle(3, 3, Me.Width - 6, 1))
        shape.AddRectangle(New Rectangle(2, 4, Me.Width - 4, 1))
        shape.AddRectangle(New Rectangle(1, 5, Me.Width - 2, 1))
        shape.AddRectangle(New Rectangle(1, 6, Me.Width - 2, 1))
        shape.AddRectangle(New Rectangle(0, 7, Me.Width, Me.Height - 7))

        Me.Region = New Region(shape)

        isMoving = False
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Hiding rather than closing keeps the instance, so it can be shown again.
        Hide()
    End Sub

    Private Sub PictureTitleBar_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureTitleBar.MouseDown

        isMoving = True
        basePosition = New Point(e.X, e.Y)

    End Sub

    Private Sub PictureTitleBar_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureTitleBar.MouseMove

        If isMoving Then

            ' e.X is relative to the picture, which moves with the form. Each shift therefore
            ' returns the pointer to basePosition, and the difference is only the new movement.
            Left += (e.X - basePosition.X)
            Top += (e.Y - basePosition.Y)

        End If

    End Sub

    Private Sub PictureTitleBar_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureTitleBar.MouseUp

        isMoving = False

    End Sub


End Class
