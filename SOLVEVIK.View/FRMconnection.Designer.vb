<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRMconnection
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRMconnection))
        Me.BTSQLITEsave = New System.Windows.Forms.Button()
        Me.BTSQLITEedit = New System.Windows.Forms.Button()
        Me.TBSQLITEconnection = New System.Windows.Forms.TextBox()
        Me.BTSQLITEexample = New System.Windows.Forms.Button()
        Me.BTSQLITEcancel = New System.Windows.Forms.Button()
        Me.CbDefaultConnection = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'BTSQLITEsave
        '
        Me.BTSQLITEsave.BackColor = System.Drawing.Color.DodgerBlue
        Me.BTSQLITEsave.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTSQLITEsave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BTSQLITEsave.Location = New System.Drawing.Point(691, 110)
        Me.BTSQLITEsave.Name = "BTSQLITEsave"
        Me.BTSQLITEsave.Size = New System.Drawing.Size(101, 26)
        Me.BTSQLITEsave.TabIndex = 160
        Me.BTSQLITEsave.Text = "Save"
        Me.BTSQLITEsave.UseVisualStyleBackColor = False
        '
        'BTSQLITEedit
        '
        Me.BTSQLITEedit.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BTSQLITEedit.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTSQLITEedit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BTSQLITEedit.Location = New System.Drawing.Point(584, 110)
        Me.BTSQLITEedit.Name = "BTSQLITEedit"
        Me.BTSQLITEedit.Size = New System.Drawing.Size(101, 26)
        Me.BTSQLITEedit.TabIndex = 150
        Me.BTSQLITEedit.Text = "Edit"
        Me.BTSQLITEedit.UseVisualStyleBackColor = False
        '
        'TBSQLITEconnection
        '
        Me.TBSQLITEconnection.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBSQLITEconnection.Location = New System.Drawing.Point(12, 82)
        Me.TBSQLITEconnection.MaxLength = 250
        Me.TBSQLITEconnection.Name = "TBSQLITEconnection"
        Me.TBSQLITEconnection.Size = New System.Drawing.Size(887, 22)
        Me.TBSQLITEconnection.TabIndex = 140
        '
        'BTSQLITEexample
        '
        Me.BTSQLITEexample.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BTSQLITEexample.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTSQLITEexample.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BTSQLITEexample.Location = New System.Drawing.Point(12, 50)
        Me.BTSQLITEexample.Name = "BTSQLITEexample"
        Me.BTSQLITEexample.Size = New System.Drawing.Size(204, 26)
        Me.BTSQLITEexample.TabIndex = 110
        Me.BTSQLITEexample.Text = "Example"
        Me.BTSQLITEexample.UseVisualStyleBackColor = False
        '
        'BTSQLITEcancel
        '
        Me.BTSQLITEcancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BTSQLITEcancel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTSQLITEcancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BTSQLITEcancel.Location = New System.Drawing.Point(798, 110)
        Me.BTSQLITEcancel.Name = "BTSQLITEcancel"
        Me.BTSQLITEcancel.Size = New System.Drawing.Size(101, 26)
        Me.BTSQLITEcancel.TabIndex = 170
        Me.BTSQLITEcancel.Text = "Cancel"
        Me.BTSQLITEcancel.UseVisualStyleBackColor = False
        '
        'CbDefaultConnection
        '
        Me.CbDefaultConnection.Checked = True
        Me.CbDefaultConnection.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CbDefaultConnection.Location = New System.Drawing.Point(12, 12)
        Me.CbDefaultConnection.Name = "CbDefaultConnection"
        Me.CbDefaultConnection.Size = New System.Drawing.Size(887, 20)
        Me.CbDefaultConnection.TabIndex = 171
        Me.CbDefaultConnection.Text = "By checking this option, the program will search the database in the same place a" &
    "s the program's installation."
        Me.CbDefaultConnection.UseVisualStyleBackColor = True
        '
        'FRMconnection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(904, 140)
        Me.Controls.Add(Me.CbDefaultConnection)
        Me.Controls.Add(Me.BTSQLITEcancel)
        Me.Controls.Add(Me.BTSQLITEsave)
        Me.Controls.Add(Me.BTSQLITEedit)
        Me.Controls.Add(Me.TBSQLITEconnection)
        Me.Controls.Add(Me.BTSQLITEexample)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRMconnection"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "DB connections"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents BTSQLITEsave As System.Windows.Forms.Button
    Public WithEvents BTSQLITEedit As System.Windows.Forms.Button
    Public WithEvents TBSQLITEconnection As System.Windows.Forms.TextBox
    Public WithEvents BTSQLITEexample As System.Windows.Forms.Button
    Public WithEvents BTSQLITEcancel As System.Windows.Forms.Button
    Friend WithEvents CbDefaultConnection As CheckBox
End Class
