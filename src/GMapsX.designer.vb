<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GMapsX
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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

    'Required by the UserControl Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.L18 = New System.Windows.Forms.Label()
        Me.rbWalk = New System.Windows.Forms.RadioButton()
        Me.BxClear = New System.Windows.Forms.Button()
        Me.ShowDMS = New System.Windows.Forms.Button()
        Me.L17 = New System.Windows.Forms.Label()
        Me.pRT = New System.Windows.Forms.Panel()
        Me.rbBike = New System.Windows.Forms.RadioButton()
        Me.rbDriv = New System.Windows.Forms.RadioButton()
        Me.L20 = New System.Windows.Forms.Label()
        Me.L19 = New System.Windows.Forms.Label()
        Me.cbSO = New System.Windows.Forms.CheckBox()
        Me.cbOP = New System.Windows.Forms.CheckBox()
        Me.cbRA = New System.Windows.Forms.CheckBox()
        Me.cbFE = New System.Windows.Forms.CheckBox()
        Me.cbTL = New System.Windows.Forms.CheckBox()
        Me.cbHW = New System.Windows.Forms.CheckBox()
        Me.WPC = New System.Windows.Forms.Label()
        Me.L0 = New System.Windows.Forms.Label()
        Me.L14 = New System.Windows.Forms.Label()
        Me.L13 = New System.Windows.Forms.Label()
        Me.TB1 = New System.Windows.Forms.TrackBar()
        Me.L16 = New System.Windows.Forms.Label()
        Me.BxDelWPA = New System.Windows.Forms.Button()
        Me.BxDelWP = New System.Windows.Forms.Button()
        Me.BxWayPt = New System.Windows.Forms.Button()
        Me.BxPlace2 = New System.Windows.Forms.Button()
        Me.BxMyPlace = New System.Windows.Forms.Button()
        Me.LxCtry = New System.Windows.Forms.TextBox()
        Me.LxLng = New System.Windows.Forms.TextBox()
        Me.LxLat = New System.Windows.Forms.TextBox()
        Me.LxName = New System.Windows.Forms.TextBox()
        Me.LH = New System.Windows.Forms.Label()
        Me.L15 = New System.Windows.Forms.Label()
        Me.LxRetA = New System.Windows.Forms.Label()
        Me.TB2 = New System.Windows.Forms.TrackBar()
        Me.L5 = New System.Windows.Forms.Label()
        Me.LxRegi = New System.Windows.Forms.TextBox()
        Me.LxCity = New System.Windows.Forms.TextBox()
        Me.LxCode = New System.Windows.Forms.TextBox()
        Me.LxAddr = New System.Windows.Forms.TextBox()
        Me.LxAccu = New System.Windows.Forms.Label()
        Me.LxStat = New System.Windows.Forms.Label()
        Me.L10 = New System.Windows.Forms.Label()
        Me.L11 = New System.Windows.Forms.Label()
        Me.L9 = New System.Windows.Forms.Label()
        Me.L8 = New System.Windows.Forms.Label()
        Me.bOptions = New System.Windows.Forms.Button()
        Me.bListP = New System.Windows.Forms.Button()
        Me.pGM = New System.Windows.Forms.Panel()
        Me.L1 = New System.Windows.Forms.Label()
        Me.L4 = New System.Windows.Forms.Label()
        Me.L3 = New System.Windows.Forms.Label()
        Me.L6 = New System.Windows.Forms.Label()
        Me.L7 = New System.Windows.Forms.Label()
        Me.L2 = New System.Windows.Forms.Label()
        Me.WBrowser = New System.Windows.Forms.WebBrowser()
        Me.bClose = New System.Windows.Forms.Button()
        Me.BxX2My = New System.Windows.Forms.Button()
        Me.BxMy2X = New System.Windows.Forms.Button()
        Me.BxAdjustVP = New System.Windows.Forms.Button()
        Me.BxAdjustP2 = New System.Windows.Forms.Button()
        Me.LP = New System.Windows.Forms.Label()
        Me.BxStView = New System.Windows.Forms.Button()
        Me.WRoute = New System.Windows.Forms.WebBrowser()
        Me.BxGMaps = New System.Windows.Forms.Button()
        Me.pSV = New System.Windows.Forms.Panel()
        Me.pRT.SuspendLayout()
        CType(Me.TB1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TB2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pGM.SuspendLayout()
        Me.pSV.SuspendLayout()
        Me.SuspendLayout()
        '
        'L18
        '
        Me.L18.AutoSize = True
        Me.L18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L18.ForeColor = System.Drawing.Color.Blue
        Me.L18.Location = New System.Drawing.Point(246, 23)
        Me.L18.Name = "L18"
        Me.L18.Size = New System.Drawing.Size(82, 13)
        Me.L18.TabIndex = 13
        Me.L18.Text = "Travel Mode:"
        '
        'rbWalk
        '
        Me.rbWalk.AutoSize = True
        Me.rbWalk.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbWalk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbWalk.Location = New System.Drawing.Point(338, 42)
        Me.rbWalk.Name = "rbWalk"
        Me.rbWalk.Size = New System.Drawing.Size(71, 17)
        Me.rbWalk.TabIndex = 12
        Me.rbWalk.Text = "Walking"
        Me.rbWalk.UseVisualStyleBackColor = True
        '
        'BxClear
        '
        Me.BxClear.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.BxClear.Location = New System.Drawing.Point(371, 1)
        Me.BxClear.Name = "BxClear"
        Me.BxClear.Size = New System.Drawing.Size(87, 22)
        Me.BxClear.TabIndex = 105
        Me.BxClear.Text = "Clear Boxes"
        Me.BxClear.UseVisualStyleBackColor = False
        '
        'ShowDMS
        '
        Me.ShowDMS.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.ShowDMS.Location = New System.Drawing.Point(371, 44)
        Me.ShowDMS.Name = "ShowDMS"
        Me.ShowDMS.Size = New System.Drawing.Size(87, 22)
        Me.ShowDMS.TabIndex = 8
        Me.ShowDMS.Text = "Show D° M' S''"
        Me.ShowDMS.UseVisualStyleBackColor = False
        '
        'L17
        '
        Me.L17.AutoSize = True
        Me.L17.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L17.ForeColor = System.Drawing.Color.Maroon
        Me.L17.Location = New System.Drawing.Point(49, 18)
        Me.L17.Name = "L17"
        Me.L17.Size = New System.Drawing.Size(122, 20)
        Me.L17.TabIndex = 14
        Me.L17.Text = "Route options"
        '
        'pRT
        '
        Me.pRT.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pRT.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.pRT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pRT.Controls.Add(Me.L17)
        Me.pRT.Controls.Add(Me.L18)
        Me.pRT.Controls.Add(Me.rbWalk)
        Me.pRT.Controls.Add(Me.rbBike)
        Me.pRT.Controls.Add(Me.rbDriv)
        Me.pRT.Controls.Add(Me.L20)
        Me.pRT.Controls.Add(Me.L19)
        Me.pRT.Controls.Add(Me.cbSO)
        Me.pRT.Controls.Add(Me.cbOP)
        Me.pRT.Controls.Add(Me.cbRA)
        Me.pRT.Controls.Add(Me.cbFE)
        Me.pRT.Controls.Add(Me.cbTL)
        Me.pRT.Controls.Add(Me.cbHW)
        Me.pRT.Location = New System.Drawing.Point(-1, 330)
        Me.pRT.Name = "pRT"
        Me.pRT.Size = New System.Drawing.Size(1360, 63)
        Me.pRT.TabIndex = 300
        Me.pRT.Visible = False
        '
        'rbBike
        '
        Me.rbBike.AutoSize = True
        Me.rbBike.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbBike.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbBike.Location = New System.Drawing.Point(338, 22)
        Me.rbBike.Name = "rbBike"
        Me.rbBike.Size = New System.Drawing.Size(76, 17)
        Me.rbBike.TabIndex = 11
        Me.rbBike.Text = "Bicycling"
        Me.rbBike.UseVisualStyleBackColor = True
        '
        'rbDriv
        '
        Me.rbDriv.AutoSize = True
        Me.rbDriv.Checked = True
        Me.rbDriv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbDriv.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbDriv.Location = New System.Drawing.Point(338, 2)
        Me.rbDriv.Name = "rbDriv"
        Me.rbDriv.Size = New System.Drawing.Size(65, 17)
        Me.rbDriv.TabIndex = 10
        Me.rbDriv.TabStop = True
        Me.rbDriv.Text = "Driving"
        Me.rbDriv.UseVisualStyleBackColor = True
        '
        'L20
        '
        Me.L20.AutoSize = True
        Me.L20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L20.ForeColor = System.Drawing.Color.Blue
        Me.L20.Location = New System.Drawing.Point(679, 23)
        Me.L20.Name = "L20"
        Me.L20.Size = New System.Drawing.Size(71, 13)
        Me.L20.TabIndex = 8
        Me.L20.Text = "WayPoints:"
        '
        'L19
        '
        Me.L19.AutoSize = True
        Me.L19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L19.ForeColor = System.Drawing.Color.Blue
        Me.L19.Location = New System.Drawing.Point(488, 23)
        Me.L19.Name = "L19"
        Me.L19.Size = New System.Drawing.Size(43, 13)
        Me.L19.TabIndex = 7
        Me.L19.Text = "Avoid:"
        '
        'cbSO
        '
        Me.cbSO.AutoSize = True
        Me.cbSO.Location = New System.Drawing.Point(759, 32)
        Me.cbSO.Name = "cbSO"
        Me.cbSO.Size = New System.Drawing.Size(71, 17)
        Me.cbSO.TabIndex = 6
        Me.cbSO.Text = "StopOver"
        Me.cbSO.UseVisualStyleBackColor = True
        '
        'cbOP
        '
        Me.cbOP.AutoSize = True
        Me.cbOP.Checked = True
        Me.cbOP.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbOP.Location = New System.Drawing.Point(759, 12)
        Me.cbOP.Name = "cbOP"
        Me.cbOP.Size = New System.Drawing.Size(66, 17)
        Me.cbOP.TabIndex = 5
        Me.cbOP.Text = "Optimize"
        Me.cbOP.UseVisualStyleBackColor = True
        '
        'cbRA
        '
        Me.cbRA.AutoSize = True
        Me.cbRA.Checked = True
        Me.cbRA.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbRA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbRA.Location = New System.Drawing.Point(897, 22)
        Me.cbRA.Name = "cbRA"
        Me.cbRA.Size = New System.Drawing.Size(178, 17)
        Me.cbRA.TabIndex = 4
        Me.cbRA.Text = "Provide Route Alternatives"
        Me.cbRA.UseVisualStyleBackColor = True
        '
        'cbFE
        '
        Me.cbFE.AutoSize = True
        Me.cbFE.Location = New System.Drawing.Point(541, 42)
        Me.cbFE.Name = "cbFE"
        Me.cbFE.Size = New System.Drawing.Size(57, 17)
        Me.cbFE.TabIndex = 3
        Me.cbFE.Text = "Ferries"
        Me.cbFE.UseVisualStyleBackColor = True
        '
        'cbTL
        '
        Me.cbTL.AutoSize = True
        Me.cbTL.Location = New System.Drawing.Point(541, 22)
        Me.cbTL.Name = "cbTL"
        Me.cbTL.Size = New System.Drawing.Size(48, 17)
        Me.cbTL.TabIndex = 2
        Me.cbTL.Text = "Tolls"
        Me.cbTL.UseVisualStyleBackColor = True
        '
        'cbHW
        '
        Me.cbHW.AutoSize = True
        Me.cbHW.Location = New System.Drawing.Point(541, 2)
        Me.cbHW.Name = "cbHW"
        Me.cbHW.Size = New System.Drawing.Size(75, 17)
        Me.cbHW.TabIndex = 1
        Me.cbHW.Text = "HighWays"
        Me.cbHW.UseVisualStyleBackColor = True
        '
        'WPC
        '
        Me.WPC.BackColor = System.Drawing.Color.WhiteSmoke
        Me.WPC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.WPC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WPC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.WPC.Location = New System.Drawing.Point(1339, 14)
        Me.WPC.Name = "WPC"
        Me.WPC.Size = New System.Drawing.Size(16, 19)
        Me.WPC.TabIndex = 104
        Me.WPC.Text = "0"
        Me.WPC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'L0
        '
        Me.L0.AutoSize = True
        Me.L0.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L0.ForeColor = System.Drawing.Color.Maroon
        Me.L0.Location = New System.Drawing.Point(29, 25)
        Me.L0.Name = "L0"
        Me.L0.Size = New System.Drawing.Size(174, 20)
        Me.L0.TabIndex = 8
        Me.L0.Text = "Point of view options"
        '
        'L14
        '
        Me.L14.AutoSize = True
        Me.L14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L14.ForeColor = System.Drawing.Color.Maroon
        Me.L14.Location = New System.Drawing.Point(679, 2)
        Me.L14.Name = "L14"
        Me.L14.Size = New System.Drawing.Size(92, 15)
        Me.L14.TabIndex = 7
        Me.L14.Text = "Camera pitch"
        '
        'L13
        '
        Me.L13.AutoSize = True
        Me.L13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L13.ForeColor = System.Drawing.Color.Maroon
        Me.L13.Location = New System.Drawing.Point(258, 2)
        Me.L13.Name = "L13"
        Me.L13.Size = New System.Drawing.Size(113, 15)
        Me.L13.TabIndex = 6
        Me.L13.Text = "Camera heading"
        '
        'TB1
        '
        Me.TB1.AutoSize = False
        Me.TB1.LargeChange = 90
        Me.TB1.Location = New System.Drawing.Point(254, 20)
        Me.TB1.Maximum = 359
        Me.TB1.Name = "TB1"
        Me.TB1.Size = New System.Drawing.Size(400, 28)
        Me.TB1.TabIndex = 2
        Me.TB1.TabStop = False
        Me.TB1.TickFrequency = 90
        Me.TB1.Value = 45
        '
        'L16
        '
        Me.L16.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.L16.Location = New System.Drawing.Point(679, 45)
        Me.L16.Name = "L16"
        Me.L16.Size = New System.Drawing.Size(396, 16)
        Me.L16.TabIndex = 5
        Me.L16.Text = "Downwards◄                                                         ►Upwards"
        '
        'BxDelWPA
        '
        Me.BxDelWPA.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.BxDelWPA.Enabled = False
        Me.BxDelWPA.Location = New System.Drawing.Point(1229, 60)
        Me.BxDelWPA.Name = "BxDelWPA"
        Me.BxDelWPA.Size = New System.Drawing.Size(126, 23)
        Me.BxDelWPA.TabIndex = 13
        Me.BxDelWPA.Text = "Delete ALL WayPoints"
        Me.BxDelWPA.UseVisualStyleBackColor = False
        '
        'BxDelWP
        '
        Me.BxDelWP.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.BxDelWP.Enabled = False
        Me.BxDelWP.Location = New System.Drawing.Point(1229, 36)
        Me.BxDelWP.Name = "BxDelWP"
        Me.BxDelWP.Size = New System.Drawing.Size(126, 23)
        Me.BxDelWP.TabIndex = 12
        Me.BxDelWP.Text = "Delete last WayPoint"
        Me.BxDelWP.UseVisualStyleBackColor = False
        '
        'BxWayPt
        '
        Me.BxWayPt.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.BxWayPt.Enabled = False
        Me.BxWayPt.Location = New System.Drawing.Point(1229, 12)
        Me.BxWayPt.Name = "BxWayPt"
        Me.BxWayPt.Size = New System.Drawing.Size(110, 23)
        Me.BxWayPt.TabIndex = 11
        Me.BxWayPt.Text = "Add a WayPoint"
        Me.BxWayPt.UseVisualStyleBackColor = False
        '
        'BxPlace2
        '
        Me.BxPlace2.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.BxPlace2.Enabled = False
        Me.BxPlace2.Location = New System.Drawing.Point(1073, 49)
        Me.BxPlace2.Name = "BxPlace2"
        Me.BxPlace2.Size = New System.Drawing.Size(141, 23)
        Me.BxPlace2.TabIndex = 10
        Me.BxPlace2.UseVisualStyleBackColor = False
        '
        'BxMyPlace
        '
        Me.BxMyPlace.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.BxMyPlace.Enabled = False
        Me.BxMyPlace.Location = New System.Drawing.Point(1073, 25)
        Me.BxMyPlace.Name = "BxMyPlace"
        Me.BxMyPlace.Size = New System.Drawing.Size(141, 23)
        Me.BxMyPlace.TabIndex = 9
        Me.BxMyPlace.UseVisualStyleBackColor = False
        '
        'LxCtry
        '
        Me.LxCtry.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LxCtry.Location = New System.Drawing.Point(866, 23)
        Me.LxCtry.Name = "LxCtry"
        Me.LxCtry.Size = New System.Drawing.Size(120, 20)
        Me.LxCtry.TabIndex = 5
        '
        'LxLng
        '
        Me.LxLng.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LxLng.Location = New System.Drawing.Point(244, 45)
        Me.LxLng.Name = "LxLng"
        Me.LxLng.Size = New System.Drawing.Size(112, 20)
        Me.LxLng.TabIndex = 7
        Me.LxLng.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LxLat
        '
        Me.LxLat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LxLat.Location = New System.Drawing.Point(68, 45)
        Me.LxLat.Name = "LxLat"
        Me.LxLat.Size = New System.Drawing.Size(112, 20)
        Me.LxLat.TabIndex = 6
        Me.LxLat.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LxName
        '
        Me.LxName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LxName.Location = New System.Drawing.Point(68, 1)
        Me.LxName.Name = "LxName"
        Me.LxName.Size = New System.Drawing.Size(248, 20)
        Me.LxName.TabIndex = 0
        '
        'LH
        '
        Me.LH.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LH.ForeColor = System.Drawing.Color.Red
        Me.LH.Location = New System.Drawing.Point(400, 2)
        Me.LH.Name = "LH"
        Me.LH.Size = New System.Drawing.Size(113, 15)
        Me.LH.TabIndex = 9
        Me.LH.Text = "45°"
        Me.LH.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'L15
        '
        Me.L15.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.L15.Location = New System.Drawing.Point(247, 45)
        Me.L15.Name = "L15"
        Me.L15.Size = New System.Drawing.Size(396, 16)
        Me.L15.TabIndex = 4
        Me.L15.Text = "North                East               South               West"
        '
        'LxRetA
        '
        Me.LxRetA.BackColor = System.Drawing.SystemColors.Control
        Me.LxRetA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LxRetA.Location = New System.Drawing.Point(68, 67)
        Me.LxRetA.Name = "LxRetA"
        Me.LxRetA.Size = New System.Drawing.Size(918, 20)
        Me.LxRetA.TabIndex = 93
        Me.LxRetA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TB2
        '
        Me.TB2.AutoSize = False
        Me.TB2.LargeChange = 45
        Me.TB2.Location = New System.Drawing.Point(675, 20)
        Me.TB2.Maximum = 90
        Me.TB2.Minimum = -90
        Me.TB2.Name = "TB2"
        Me.TB2.Size = New System.Drawing.Size(400, 28)
        Me.TB2.TabIndex = 3
        Me.TB2.TabStop = False
        Me.TB2.TickFrequency = 45
        '
        'L5
        '
        Me.L5.AutoSize = True
        Me.L5.Location = New System.Drawing.Point(1, 70)
        Me.L5.Name = "L5"
        Me.L5.Size = New System.Drawing.Size(67, 13)
        Me.L5.TabIndex = 92
        Me.L5.Text = "Return Addr:"
        Me.L5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LxRegi
        '
        Me.LxRegi.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LxRegi.Location = New System.Drawing.Point(747, 23)
        Me.LxRegi.Name = "LxRegi"
        Me.LxRegi.Size = New System.Drawing.Size(120, 20)
        Me.LxRegi.TabIndex = 4
        '
        'LxCity
        '
        Me.LxCity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LxCity.Location = New System.Drawing.Point(560, 23)
        Me.LxCity.Name = "LxCity"
        Me.LxCity.Size = New System.Drawing.Size(188, 20)
        Me.LxCity.TabIndex = 3
        '
        'LxCode
        '
        Me.LxCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LxCode.Location = New System.Drawing.Point(506, 23)
        Me.LxCode.Name = "LxCode"
        Me.LxCode.Size = New System.Drawing.Size(56, 20)
        Me.LxCode.TabIndex = 2
        '
        'LxAddr
        '
        Me.LxAddr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LxAddr.Location = New System.Drawing.Point(68, 23)
        Me.LxAddr.Name = "LxAddr"
        Me.LxAddr.Size = New System.Drawing.Size(439, 20)
        Me.LxAddr.TabIndex = 1
        '
        'LxAccu
        '
        Me.LxAccu.BackColor = System.Drawing.SystemColors.Control
        Me.LxAccu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LxAccu.Location = New System.Drawing.Point(845, 45)
        Me.LxAccu.Name = "LxAccu"
        Me.LxAccu.Size = New System.Drawing.Size(141, 20)
        Me.LxAccu.TabIndex = 81
        Me.LxAccu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LxStat
        '
        Me.LxStat.BackColor = System.Drawing.SystemColors.Control
        Me.LxStat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LxStat.Location = New System.Drawing.Point(627, 45)
        Me.LxStat.Name = "LxStat"
        Me.LxStat.Size = New System.Drawing.Size(121, 20)
        Me.LxStat.TabIndex = 80
        Me.LxStat.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'L10
        '
        Me.L10.AutoSize = True
        Me.L10.Location = New System.Drawing.Point(585, 48)
        Me.L10.Name = "L10"
        Me.L10.Size = New System.Drawing.Size(40, 13)
        Me.L10.TabIndex = 71
        Me.L10.Text = "Status:"
        Me.L10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'L11
        '
        Me.L11.AutoSize = True
        Me.L11.Location = New System.Drawing.Point(790, 48)
        Me.L11.Name = "L11"
        Me.L11.Size = New System.Drawing.Size(55, 13)
        Me.L11.TabIndex = 69
        Me.L11.Text = "Accuracy:"
        Me.L11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'L9
        '
        Me.L9.AutoSize = True
        Me.L9.Location = New System.Drawing.Point(866, 7)
        Me.L9.Name = "L9"
        Me.L9.Size = New System.Drawing.Size(43, 13)
        Me.L9.TabIndex = 65
        Me.L9.Text = "Country"
        '
        'L8
        '
        Me.L8.AutoSize = True
        Me.L8.Location = New System.Drawing.Point(747, 7)
        Me.L8.Name = "L8"
        Me.L8.Size = New System.Drawing.Size(41, 13)
        Me.L8.TabIndex = 64
        Me.L8.Text = "Region"
        '
        'bOptions
        '
        Me.bOptions.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bOptions.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.bOptions.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bOptions.Location = New System.Drawing.Point(1118, 0)
        Me.bOptions.Name = "bOptions"
        Me.bOptions.Size = New System.Drawing.Size(96, 23)
        Me.bOptions.TabIndex = 292
        Me.bOptions.Text = "Open Details"
        Me.bOptions.UseVisualStyleBackColor = False
        '
        'bListP
        '
        Me.bListP.Location = New System.Drawing.Point(992, 0)
        Me.bListP.Name = "bListP"
        Me.bListP.Size = New System.Drawing.Size(83, 23)
        Me.bListP.TabIndex = 293
        Me.bListP.Text = "List of Points"
        Me.bListP.UseVisualStyleBackColor = True
        '
        'pGM
        '
        Me.pGM.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pGM.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pGM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pGM.Controls.Add(Me.BxClear)
        Me.pGM.Controls.Add(Me.ShowDMS)
        Me.pGM.Controls.Add(Me.WPC)
        Me.pGM.Controls.Add(Me.BxDelWPA)
        Me.pGM.Controls.Add(Me.BxDelWP)
        Me.pGM.Controls.Add(Me.BxWayPt)
        Me.pGM.Controls.Add(Me.BxPlace2)
        Me.pGM.Controls.Add(Me.BxMyPlace)
        Me.pGM.Controls.Add(Me.LxCtry)
        Me.pGM.Controls.Add(Me.LxLng)
        Me.pGM.Controls.Add(Me.LxLat)
        Me.pGM.Controls.Add(Me.LxName)
        Me.pGM.Controls.Add(Me.LxRetA)
        Me.pGM.Controls.Add(Me.L5)
        Me.pGM.Controls.Add(Me.LxRegi)
        Me.pGM.Controls.Add(Me.LxCity)
        Me.pGM.Controls.Add(Me.LxCode)
        Me.pGM.Controls.Add(Me.LxAddr)
        Me.pGM.Controls.Add(Me.LxAccu)
        Me.pGM.Controls.Add(Me.LxStat)
        Me.pGM.Controls.Add(Me.L10)
        Me.pGM.Controls.Add(Me.L11)
        Me.pGM.Controls.Add(Me.L9)
        Me.pGM.Controls.Add(Me.L8)
        Me.pGM.Controls.Add(Me.L1)
        Me.pGM.Controls.Add(Me.L4)
        Me.pGM.Controls.Add(Me.L3)
        Me.pGM.Controls.Add(Me.L6)
        Me.pGM.Controls.Add(Me.L7)
        Me.pGM.Controls.Add(Me.L2)
        Me.pGM.Location = New System.Drawing.Point(-1, 508)
        Me.pGM.Name = "pGM"
        Me.pGM.Size = New System.Drawing.Size(1360, 92)
        Me.pGM.TabIndex = 296
        Me.pGM.Visible = False
        '
        'L1
        '
        Me.L1.AutoSize = True
        Me.L1.Location = New System.Drawing.Point(30, 4)
        Me.L1.Name = "L1"
        Me.L1.Size = New System.Drawing.Size(38, 13)
        Me.L1.TabIndex = 53
        Me.L1.Text = "Name:"
        '
        'L4
        '
        Me.L4.AutoSize = True
        Me.L4.Location = New System.Drawing.Point(187, 48)
        Me.L4.Name = "L4"
        Me.L4.Size = New System.Drawing.Size(57, 13)
        Me.L4.TabIndex = 51
        Me.L4.Text = "Longitude:"
        Me.L4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'L3
        '
        Me.L3.AutoSize = True
        Me.L3.Location = New System.Drawing.Point(20, 48)
        Me.L3.Name = "L3"
        Me.L3.Size = New System.Drawing.Size(48, 13)
        Me.L3.TabIndex = 49
        Me.L3.Text = "Latitude:"
        Me.L3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'L6
        '
        Me.L6.AutoSize = True
        Me.L6.Location = New System.Drawing.Point(505, 7)
        Me.L6.Name = "L6"
        Me.L6.Size = New System.Drawing.Size(56, 13)
        Me.L6.TabIndex = 43
        Me.L6.Text = "Post.Code"
        '
        'L7
        '
        Me.L7.AutoSize = True
        Me.L7.Location = New System.Drawing.Point(563, 7)
        Me.L7.Name = "L7"
        Me.L7.Size = New System.Drawing.Size(24, 13)
        Me.L7.TabIndex = 42
        Me.L7.Text = "City"
        '
        'L2
        '
        Me.L2.AutoSize = True
        Me.L2.Location = New System.Drawing.Point(20, 26)
        Me.L2.Name = "L2"
        Me.L2.Size = New System.Drawing.Size(48, 13)
        Me.L2.TabIndex = 39
        Me.L2.Text = "Address:"
        Me.L2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'WBrowser
        '
        Me.WBrowser.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.WBrowser.Location = New System.Drawing.Point(2, 25)
        Me.WBrowser.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WBrowser.Name = "WBrowser"
        Me.WBrowser.ScriptErrorsSuppressed = True
        Me.WBrowser.Size = New System.Drawing.Size(1360, 485)
        Me.WBrowser.TabIndex = 295
        Me.WBrowser.TabStop = False
        '
        'bClose
        '
        Me.bClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bClose.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.bClose.Location = New System.Drawing.Point(1286, 0)
        Me.bClose.Name = "bClose"
        Me.bClose.Size = New System.Drawing.Size(70, 23)
        Me.bClose.TabIndex = 294
        Me.bClose.Text = "Close"
        Me.bClose.UseVisualStyleBackColor = False
        '
        'BxX2My
        '
        Me.BxX2My.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.BxX2My.Enabled = False
        Me.BxX2My.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BxX2My.Location = New System.Drawing.Point(593, 0)
        Me.BxX2My.Name = "BxX2My"
        Me.BxX2My.Size = New System.Drawing.Size(234, 23)
        Me.BxX2My.TabIndex = 290
        Me.BxX2My.UseVisualStyleBackColor = False
        '
        'BxMy2X
        '
        Me.BxMy2X.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.BxMy2X.Enabled = False
        Me.BxMy2X.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BxMy2X.Location = New System.Drawing.Point(351, 0)
        Me.BxMy2X.Name = "BxMy2X"
        Me.BxMy2X.Size = New System.Drawing.Size(236, 23)
        Me.BxMy2X.TabIndex = 289
        Me.BxMy2X.UseVisualStyleBackColor = False
        '
        'BxAdjustVP
        '
        Me.BxAdjustVP.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.BxAdjustVP.Enabled = False
        Me.BxAdjustVP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BxAdjustVP.Location = New System.Drawing.Point(152, 0)
        Me.BxAdjustVP.Name = "BxAdjustVP"
        Me.BxAdjustVP.Size = New System.Drawing.Size(92, 23)
        Me.BxAdjustVP.TabIndex = 288
        Me.BxAdjustVP.Text = "Adjust ViewPort"
        Me.BxAdjustVP.UseVisualStyleBackColor = False
        '
        'BxAdjustP2
        '
        Me.BxAdjustP2.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.BxAdjustP2.Enabled = False
        Me.BxAdjustP2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BxAdjustP2.Location = New System.Drawing.Point(1, 0)
        Me.BxAdjustP2.Name = "BxAdjustP2"
        Me.BxAdjustP2.Size = New System.Drawing.Size(145, 23)
        Me.BxAdjustP2.TabIndex = 287
        Me.BxAdjustP2.UseVisualStyleBackColor = False
        '
        'LP
        '
        Me.LP.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LP.ForeColor = System.Drawing.Color.Red
        Me.LP.Location = New System.Drawing.Point(818, 2)
        Me.LP.Name = "LP"
        Me.LP.Size = New System.Drawing.Size(113, 15)
        Me.LP.TabIndex = 10
        Me.LP.Text = "0°"
        Me.LP.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'BxStView
        '
        Me.BxStView.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.BxStView.Enabled = False
        Me.BxStView.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BxStView.Location = New System.Drawing.Point(833, 0)
        Me.BxStView.Name = "BxStView"
        Me.BxStView.Size = New System.Drawing.Size(153, 23)
        Me.BxStView.TabIndex = 291
        Me.BxStView.UseVisualStyleBackColor = False
        '
        'WRoute
        '
        Me.WRoute.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.WRoute.Location = New System.Drawing.Point(2, 25)
        Me.WRoute.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WRoute.Name = "WRoute"
        Me.WRoute.Size = New System.Drawing.Size(1360, 446)
        Me.WRoute.TabIndex = 297
        Me.WRoute.Visible = False
        '
        'BxGMaps
        '
        Me.BxGMaps.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.BxGMaps.Enabled = False
        Me.BxGMaps.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BxGMaps.Location = New System.Drawing.Point(250, 0)
        Me.BxGMaps.Name = "BxGMaps"
        Me.BxGMaps.Size = New System.Drawing.Size(94, 23)
        Me.BxGMaps.TabIndex = 298
        Me.BxGMaps.Text = "Google Maps"
        Me.BxGMaps.UseVisualStyleBackColor = False
        '
        'pSV
        '
        Me.pSV.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pSV.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.pSV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pSV.Controls.Add(Me.LP)
        Me.pSV.Controls.Add(Me.LH)
        Me.pSV.Controls.Add(Me.TB2)
        Me.pSV.Controls.Add(Me.L0)
        Me.pSV.Controls.Add(Me.L14)
        Me.pSV.Controls.Add(Me.L13)
        Me.pSV.Controls.Add(Me.TB1)
        Me.pSV.Controls.Add(Me.L16)
        Me.pSV.Controls.Add(Me.L15)
        Me.pSV.Location = New System.Drawing.Point(-1, 150)
        Me.pSV.Name = "pSV"
        Me.pSV.Size = New System.Drawing.Size(1360, 70)
        Me.pSV.TabIndex = 299
        Me.pSV.Visible = False
        '
        'GMapsVB
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.bOptions)
        Me.Controls.Add(Me.bClose)
        Me.Controls.Add(Me.pGM)
        Me.Controls.Add(Me.pRT)
        Me.Controls.Add(Me.bListP)
        Me.Controls.Add(Me.pSV)
        Me.Controls.Add(Me.WBrowser)
        Me.Controls.Add(Me.BxX2My)
        Me.Controls.Add(Me.BxMy2X)
        Me.Controls.Add(Me.BxAdjustVP)
        Me.Controls.Add(Me.BxAdjustP2)
        Me.Controls.Add(Me.BxStView)
        Me.Controls.Add(Me.WRoute)
        Me.Controls.Add(Me.BxGMaps)
        Me.Name = "GMapsVB"
        Me.Size = New System.Drawing.Size(1360, 600)
        Me.pRT.ResumeLayout(False)
        Me.pRT.PerformLayout()
        CType(Me.TB1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TB2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pGM.ResumeLayout(False)
        Me.pGM.PerformLayout()
        Me.pSV.ResumeLayout(False)
        Me.pSV.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents L18 As System.Windows.Forms.Label
    Friend WithEvents rbWalk As System.Windows.Forms.RadioButton
    Friend WithEvents BxClear As System.Windows.Forms.Button
    Friend WithEvents ShowDMS As System.Windows.Forms.Button
    Friend WithEvents L17 As System.Windows.Forms.Label
    Friend WithEvents pRT As System.Windows.Forms.Panel
    Friend WithEvents rbBike As System.Windows.Forms.RadioButton
    Friend WithEvents rbDriv As System.Windows.Forms.RadioButton
    Friend WithEvents L20 As System.Windows.Forms.Label
    Friend WithEvents L19 As System.Windows.Forms.Label
    Friend WithEvents cbSO As System.Windows.Forms.CheckBox
    Friend WithEvents cbOP As System.Windows.Forms.CheckBox
    Friend WithEvents cbRA As System.Windows.Forms.CheckBox
    Friend WithEvents cbFE As System.Windows.Forms.CheckBox
    Friend WithEvents cbTL As System.Windows.Forms.CheckBox
    Friend WithEvents cbHW As System.Windows.Forms.CheckBox
    Friend WithEvents WPC As System.Windows.Forms.Label
    Friend WithEvents L0 As System.Windows.Forms.Label
    Friend WithEvents L14 As System.Windows.Forms.Label
    Friend WithEvents L13 As System.Windows.Forms.Label
    Friend WithEvents TB1 As System.Windows.Forms.TrackBar
    Friend WithEvents L16 As System.Windows.Forms.Label
    Friend WithEvents BxDelWPA As System.Windows.Forms.Button
    Friend WithEvents BxDelWP As System.Windows.Forms.Button
    Friend WithEvents BxWayPt As System.Windows.Forms.Button
    Friend WithEvents BxPlace2 As System.Windows.Forms.Button
    Friend WithEvents BxMyPlace As System.Windows.Forms.Button
    Friend WithEvents LxCtry As System.Windows.Forms.TextBox
    Friend WithEvents LxLng As System.Windows.Forms.TextBox
    Friend WithEvents LxLat As System.Windows.Forms.TextBox
    Friend WithEvents LxName As System.Windows.Forms.TextBox
    Friend WithEvents LH As System.Windows.Forms.Label
    Friend WithEvents L15 As System.Windows.Forms.Label
    Friend WithEvents LxRetA As System.Windows.Forms.Label
    Friend WithEvents TB2 As System.Windows.Forms.TrackBar
    Friend WithEvents L5 As System.Windows.Forms.Label
    Friend WithEvents LxRegi As System.Windows.Forms.TextBox
    Friend WithEvents LxCity As System.Windows.Forms.TextBox
    Friend WithEvents LxCode As System.Windows.Forms.TextBox
    Friend WithEvents LxAddr As System.Windows.Forms.TextBox
    Friend WithEvents LxAccu As System.Windows.Forms.Label
    Friend WithEvents LxStat As System.Windows.Forms.Label
    Friend WithEvents L10 As System.Windows.Forms.Label
    Friend WithEvents L11 As System.Windows.Forms.Label
    Friend WithEvents L9 As System.Windows.Forms.Label
    Friend WithEvents L8 As System.Windows.Forms.Label
    Friend WithEvents bOptions As System.Windows.Forms.Button
    Friend WithEvents bListP As System.Windows.Forms.Button
    Friend WithEvents pGM As System.Windows.Forms.Panel
    Friend WithEvents L1 As System.Windows.Forms.Label
    Friend WithEvents L4 As System.Windows.Forms.Label
    Friend WithEvents L3 As System.Windows.Forms.Label
    Friend WithEvents L6 As System.Windows.Forms.Label
    Friend WithEvents L7 As System.Windows.Forms.Label
    Friend WithEvents L2 As System.Windows.Forms.Label
    Friend WithEvents WBrowser As System.Windows.Forms.WebBrowser
    Friend WithEvents bClose As System.Windows.Forms.Button
    Friend WithEvents BxX2My As System.Windows.Forms.Button
    Friend WithEvents BxMy2X As System.Windows.Forms.Button
    Friend WithEvents BxAdjustVP As System.Windows.Forms.Button
    Friend WithEvents BxAdjustP2 As System.Windows.Forms.Button
    Friend WithEvents LP As System.Windows.Forms.Label
    Friend WithEvents BxStView As System.Windows.Forms.Button
    Friend WithEvents WRoute As System.Windows.Forms.WebBrowser
    Friend WithEvents BxGMaps As System.Windows.Forms.Button
    Friend WithEvents pSV As System.Windows.Forms.Panel
End Class
