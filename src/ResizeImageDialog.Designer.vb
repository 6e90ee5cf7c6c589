<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ResizeImageDialog
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.WLabel = New System.Windows.Forms.Label()
        Me.WBox = New System.Windows.Forms.TextBox()
        Me.HLabel = New System.Windows.Forms.Label()
        Me.HBox = New System.Windows.Forms.TextBox()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'WLabel
        '
        Me.WLabel.AutoSize = True
        Me.WLabel.Location = New System.Drawing.Point(12, 15)
        Me.WLabel.Name = "WLabel"
        Me.WLabel.Size = New System.Drawing.Size(38, 13)
        Me.WLabel.TabIndex = 0
        Me.WLabel.Text = "Width:"
        '
        'WBox
        '
        Me.WBox.Location = New System.Drawing.Point(70, 12)
        Me.WBox.Name = "WBox"
        Me.WBox.Size = New System.Drawing.Size(100, 20)
        Me.WBox.TabIndex = 1
        '
        'HLabel
        '
        Me.HLabel.AutoSize = True
        Me.HLabel.Location = New System.Drawing.Point(12, 41)
        Me.HLabel.Name = "HLabel"
        Me.HLabel.Size = New System.Drawing.Size(41, 13)
        Me.HLabel.TabIndex = 2
        Me.HLabel.Text = "Height:"
        '
        'HBox
        '
        Me.HBox.Location = New System.Drawing.Point(70, 38)
        Me.HBox.Name = "HBox"
        Me.HBox.Size = New System.Drawing.Size(100, 20)
        Me.HBox.TabIndex = 3
        '
        'OK_Button
        '
        Me.OK_Button.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OK_Button.Location = New System.Drawing.Point(116, 72)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(75, 23)
        Me.OK_Button.TabIndex = 4
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(197, 72)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(75, 23)
        Me.Cancel_Button.TabIndex = 5
        Me.Cancel_Button.Text = "Cancel"
        '
        'ResizeImageDialog
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(284, 107)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.HBox)
        Me.Controls.Add(Me.HLabel)
        Me.Controls.Add(Me.WBox)
        Me.Controls.Add(Me.WLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ResizeImageDialog"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Resize Image"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents WLabel As System.Windows.Forms.Label
    Friend WithEvents WBox As System.Windows.Forms.TextBox
    Friend WithEvents HLabel As System.Windows.Forms.Label
    Friend WithEvents HBox As System.Windows.Forms.TextBox
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button

End Class
