<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRMcolor
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.CBxDefaultColor = New System.Windows.Forms.CheckBox()
        Me.BTedit = New System.Windows.Forms.Button()
        Me.BTsave = New System.Windows.Forms.Button()
        Me.BTcancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'CBxDefaultColor
        '
        Me.CBxDefaultColor.AutoSize = True
        Me.CBxDefaultColor.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.CBxDefaultColor.Location = New System.Drawing.Point(12, 15)
        Me.CBxDefaultColor.Name = "CBxDefaultColor"
        Me.CBxDefaultColor.TabIndex = 0
        Me.CBxDefaultColor.Text = "Default color"
        Me.CBxDefaultColor.UseVisualStyleBackColor = True
        '
        'BTedit
        '
        Me.BTedit.Location = New System.Drawing.Point(12, 50)
        Me.BTedit.Name = "BTedit"
        Me.BTedit.Size = New System.Drawing.Size(80, 27)
        Me.BTedit.TabIndex = 1
        Me.BTedit.Text = "Edit"
        Me.BTedit.UseVisualStyleBackColor = True
        '
        'BTsave
        '
        Me.BTsave.Location = New System.Drawing.Point(98, 50)
        Me.BTsave.Name = "BTsave"
        Me.BTsave.Size = New System.Drawing.Size(80, 27)
        Me.BTsave.TabIndex = 2
        Me.BTsave.Text = "Save"
        Me.BTsave.UseVisualStyleBackColor = True
        '
        'BTcancel
        '
        Me.BTcancel.Location = New System.Drawing.Point(184, 50)
        Me.BTcancel.Name = "BTcancel"
        Me.BTcancel.Size = New System.Drawing.Size(80, 27)
        Me.BTcancel.TabIndex = 3
        Me.BTcancel.Text = "Cancel"
        Me.BTcancel.UseVisualStyleBackColor = True
        '
        'FRMcolor
        '
        Me.ClientSize = New System.Drawing.Size(278, 90)
        Me.Controls.Add(Me.CBxDefaultColor)
        Me.Controls.Add(Me.BTedit)
        Me.Controls.Add(Me.BTsave)
        Me.Controls.Add(Me.BTcancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRMcolor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Color"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents CBxDefaultColor As System.Windows.Forms.CheckBox
    Friend WithEvents BTedit As System.Windows.Forms.Button
    Friend WithEvents BTsave As System.Windows.Forms.Button
    Friend WithEvents BTcancel As System.Windows.Forms.Button
End Class
