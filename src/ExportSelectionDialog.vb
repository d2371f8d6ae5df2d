' Two-choice prompt: the selection button closes with DialogResult.Yes and the all button with
' DialogResult.No, and the caller reads that result; a question icon is painted on the form.
Option Explicit On

Public Class ExportSelectionDialog

    Private Sub SelectionButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectionButton.Click
        Me.DialogResult = Windows.Forms.DialogResult.Yes
        Me.Close()
    End Sub

    Private Sub AllButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AllButton.Click
        Me.DialogResult = Windows.Forms.DialogResult.No
        Me.Close()
    End Sub


    Private Sub ExportSelectionDialog_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Placed at a fixed 25,25 offset at the icon's native size on each Paint event.
        Dim DrawArea As New Rectangle(25, 25, SystemIcons.Question.Width, SystemIcons.Question.Height)
        e.Graphics.DrawIcon(SystemIcons.Question, DrawArea)
    End Sub
End Class
