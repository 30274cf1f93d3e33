<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ChangeFlagOrAnthem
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ChangeFlagOrAnthem))
        Me.Label1 = New System.Windows.Forms.Label
        Me.NewVal = New System.Windows.Forms.TextBox
        Me.Change = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "New {0}: "
        '
        'NewVal
        '
        Me.NewVal.Location = New System.Drawing.Point(64, 5)
        Me.NewVal.Name = "NewVal"
        Me.NewVal.Size = New System.Drawing.Size(100, 20)
        Me.NewVal.TabIndex = 1
        '
        'Change
        '
        Me.Change.Location = New System.Drawing.Point(209, 51)
        Me.Change.Name = "Change"
        Me.Change.Size = New System.Drawing.Size(75, 23)
        Me.Change.TabIndex = 2
        Me.Change.Text = "Change"
        Me.Change.UseVisualStyleBackColor = True
        '
        'ChangeFlagOrAnthem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(292, 82)
        Me.Controls.Add(Me.Change)
        Me.Controls.Add(Me.NewVal)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ChangeFlagOrAnthem"
        Me.ShowInTaskbar = False
        Me.Text = "Change {0}..."
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NewVal As System.Windows.Forms.TextBox
    Friend WithEvents Change As System.Windows.Forms.Button
End Class
