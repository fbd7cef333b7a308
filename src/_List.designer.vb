<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class _List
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
        Me.LVPoints = New System.Windows.Forms.ListView()
        Me.ColPoint = New System.Windows.Forms.ColumnHeader()
        Me.ColName = New System.Windows.Forms.ColumnHeader()
        Me.ColLat = New System.Windows.Forms.ColumnHeader()
        Me.ColLng = New System.Windows.Forms.ColumnHeader()
        Me.ColAddr = New System.Windows.Forms.ColumnHeader()
        Me.bOK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LVPoints
        '
        Me.LVPoints.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColPoint, Me.ColName, Me.ColLat, Me.ColLng, Me.ColAddr})
        Me.LVPoints.FullRowSelect = True
        Me.LVPoints.GridLines = True
        Me.LVPoints.Location = New System.Drawing.Point(12, 12)
        Me.LVPoints.Name = "LVPoints"
        Me.LVPoints.Size = New System.Drawing.Size(760, 220)
        Me.LVPoints.TabIndex = 0
        Me.LVPoints.UseCompatibleStateImageBehavior = False
        Me.LVPoints.View = System.Windows.Forms.View.Details
        '
        'ColPoint
        '
        Me.ColPoint.Text = "Point"
        Me.ColPoint.Width = 90
        '
        'ColName
        '
        Me.ColName.Text = "Name"
        Me.ColName.Width = 120
        '
        'ColLat
        '
        Me.ColLat.Text = "Latitude"
        Me.ColLat.Width = 90
        '
        'ColLng
        '
        Me.ColLng.Text = "Longitude"
        Me.ColLng.Width = 90
        '
        'ColAddr
        '
        Me.ColAddr.Text = "Address"
        Me.ColAddr.Width = 360
        '
        'bOK
        '
        Me.bOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.bOK.Location = New System.Drawing.Point(697, 240)
        Me.bOK.Name = "bOK"
        Me.bOK.Size = New System.Drawing.Size(75, 23)
        Me.bOK.TabIndex = 1
        Me.bOK.Text = "OK"
        Me.bOK.UseVisualStyleBackColor = True
        '
        '_List
        '
        Me.AcceptButton = Me.bOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 275)
        Me.Controls.Add(Me.bOK)
        Me.Controls.Add(Me.LVPoints)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "_List"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "List of Points"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LVPoints As System.Windows.Forms.ListView
    Friend WithEvents ColPoint As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColName As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColLat As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColLng As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColAddr As System.Windows.Forms.ColumnHeader
    Friend WithEvents bOK As System.Windows.Forms.Button
End Class
