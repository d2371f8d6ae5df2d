<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ExportSelectionDialog
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SelectionMessage = New System.Windows.Forms.Label()
        Me.ButtonPanel = New System.Windows.Forms.Panel()
        Me.SelectionButton = New System.Windows.Forms.Button()
        Me.AllButton = New System.Windows.Forms.Button()
        Me.ButtonPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'SelectionMessage
        '
        Me.SelectionMessage.Location = New System.Drawing.Point(68, 26)
        Me.SelectionMessage.Name = "SelectionMessage"
        Me.SelectionMessage.Size = New System.Drawing.Size(242, 57)
        Me.SelectionMessage.TabIndex = 0
        Me.SelectionMessage.Text = "One or more rows are selected in the data view." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Do you want to export the selected data only, or the e" & _
            "ntire data set?"
        '
        'ButtonPanel
        '
        Me.ButtonPanel.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonPanel.Controls.Add(Me.SelectionButton)
        Me.ButtonPanel.Controls.Add(Me.AllButton)
        Me.ButtonPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ButtonPanel.Location = New System.Drawing.Point(0, 103)
        Me.ButtonPanel.Name = "ButtonPanel"
        Me.ButtonPanel.Size = New System.Drawing.Size(331, 45)
        Me.ButtonPanel.TabIndex = 1
        '
        'SelectionButton
        '
        Me.SelectionButton.Location = New System.Drawing.Point(144, 10)
        Me.SelectionButton.Name = "SelectionButton"
        Me.SelectionButton.Size = New System.Drawing.Size(86, 23)
        Me.SelectionButton.TabIndex = 0
        Me.SelectionButton.Text = "Selected Data"
        '
        'AllButton
        '
        Me.AllButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.AllButton.Location = New System.Drawing.Point(236, 10)
        Me.AllButton.Name = "AllButton"
        Me.AllButton.Size = New System.Drawing.Size(86, 23)
        Me.AllButton.TabIndex = 1
        Me.AllButton.Text = "All Data"
        '
        'ExportSelectionDialog
        '
        Me.AcceptButton = Me.SelectionButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.CancelButton = Me.AllButton
        Me.ClientSize = New System.Drawing.Size(331, 148)
        Me.ControlBox = False
        Me.Controls.Add(Me.SelectionMessage)
        Me.Controls.Add(Me.ButtonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ExportSelectionDialog"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Data Selection"
        Me.ButtonPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SelectionMessage As System.Windows.Forms.Label
    Friend WithEvents ButtonPanel As System.Windows.Forms.Panel
    Friend WithEvents SelectionButton As System.Windows.Forms.Button
    Friend WithEvents AllButton As System.Windows.Forms.Button

End Class
