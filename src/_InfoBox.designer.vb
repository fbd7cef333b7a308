<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class _InfoBox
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
        Me.LInfo = New System.Windows.Forms.Label()
        Me.LState = New System.Windows.Forms.Label()
        Me.bOK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LInfo
        '
        Me.LInfo.Location = New System.Drawing.Point(12, 9)
        Me.LInfo.Name = "LInfo"
        Me.LInfo.Size = New System.Drawing.Size(560, 110)
        Me.LInfo.TabIndex = 0
        '
        'LState
        '
        Me.LState.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LState.Location = New System.Drawing.Point(12, 124)
        Me.LState.Name = "LState"
        Me.LState.Size = New System.Drawing.Size(560, 40)
        Me.LState.TabIndex = 1
        '
        'bOK
        '
        Me.bOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.bOK.Location = New System.Drawing.Point(497, 170)
        Me.bOK.Name = "bOK"
        Me.bOK.Size = New System.Drawing.Size(75, 23)
        Me.bOK.TabIndex = 2
        Me.bOK.Text = "OK"
        Me.bOK.UseVisualStyleBackColor = True
        '
        '_InfoBox
        '
        Me.AcceptButton = Me.bOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 205)
        Me.Controls.Add(Me.bOK)
        Me.Controls.Add(Me.LState)
        Me.Controls.Add(Me.LInfo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "_InfoBox"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GMapsX - Browser Emulation"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LInfo As System.Windows.Forms.Label
    Friend WithEvents LState As System.Windows.Forms.Label
    Friend WithEvents bOK As System.Windows.Forms.Button
End Class
