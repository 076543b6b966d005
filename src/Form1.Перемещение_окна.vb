' Drags the form with the mouse. Pressing stores the cursor's offset from the form's corner.
' Moving with the left button held places the form at the cursor minus that offset.
Imports System.Media
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Form1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        offsetX = MousePosition.X - Me.Location.X
        offsetY = MousePosition.Y - Me.Location.Y
    End Sub

    Private Sub Form1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' For example, a cursor X of 500 with an offsetX of 20 puts the form's X at 480.
            newPoint = MousePosition
            newPoint.X -= offsetX
            newPoint.Y -= offsetY
            Me.Location = newPoint
        End If
    End Sub

End Class
