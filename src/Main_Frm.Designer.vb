<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Main_Frm
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main_Frm))
        Me.TimO = New System.Windows.Forms.Timer(Me.components)
        Me.ZommValueMaps_Txt = New System.Windows.Forms.NumericUpDown()
        Me.TiltBingValue_Txt = New System.Windows.Forms.NumericUpDown()
        Me.StartServer_Btn = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Aerial_Chk = New System.Windows.Forms.CheckBox()
        Me.Road_Chk = New System.Windows.Forms.CheckBox()
        Me.Long_Txt = New System.Windows.Forms.Label()
        Me.Lat_Txt = New System.Windows.Forms.Label()
        Me.Direction_Txt = New System.Windows.Forms.Label()
        Me.GroundVelocity_Txt = New System.Windows.Forms.Label()
        Me.Alti_Txt = New System.Windows.Forms.Label()
        Me.AltiMapsValue_Txt = New System.Windows.Forms.NumericUpDown()
        Me.TiltMapsValue_Txt = New System.Windows.Forms.NumericUpDown()
        Me.RangeMapsValue_Txt = New System.Windows.Forms.NumericUpDown()
        Me.SyncAlt_Chk = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.SelectEarth_Chk = New System.Windows.Forms.CheckBox()
        Me.SelectBing_Chk = New System.Windows.Forms.CheckBox()
        Me.RefreshMaps_Btn = New System.Windows.Forms.Button()
        Me.Pause_Btn = New System.Windows.Forms.Button()
        CType(Me.ZommValueMaps_Txt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TiltBingValue_Txt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AltiMapsValue_Txt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TiltMapsValue_Txt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RangeMapsValue_Txt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TimO
        '
        Me.TimO.Interval = 7000
        '
        'ZommValueMaps_Txt
        '
        Me.ZommValueMaps_Txt.BackColor = System.Drawing.Color.Black
        Me.ZommValueMaps_Txt.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ZommValueMaps_Txt.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ZommValueMaps_Txt.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ZommValueMaps_Txt.Location = New System.Drawing.Point(80, 71)
        Me.ZommValueMaps_Txt.Maximum = New Decimal(New Integer() {19, 0, 0, 0})
        Me.ZommValueMaps_Txt.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.ZommValueMaps_Txt.Name = "ZommValueMaps_Txt"
        Me.ZommValueMaps_Txt.Size = New System.Drawing.Size(47, 22)
        Me.ZommValueMaps_Txt.TabIndex = 1
        Me.ZommValueMaps_Txt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ZommValueMaps_Txt.Value = New Decimal(New Integer() {14, 0, 0, 0})
        '
        'TiltBingValue_Txt
        '
        Me.TiltBingValue_Txt.BackColor = System.Drawing.Color.Black
        Me.TiltBingValue_Txt.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TiltBingValue_Txt.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TiltBingValue_Txt.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TiltBingValue_Txt.Location = New System.Drawing.Point(80, 104)
        Me.TiltBingValue_Txt.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.TiltBingValue_Txt.Name = "TiltBingValue_Txt"
        Me.TiltBingValue_Txt.Size = New System.Drawing.Size(47, 22)
        Me.TiltBingValue_Txt.TabIndex = 2
        Me.TiltBingValue_Txt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TiltBingValue_Txt.Value = New Decimal(New Integer() {70, 0, 0, 0})
        '
        'StartServer_Btn
        '
        Me.StartServer_Btn.BackColor = System.Drawing.SystemColors.HotTrack
        Me.StartServer_Btn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.StartServer_Btn.FlatAppearance.BorderSize = 0
        Me.StartServer_Btn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.StartServer_Btn.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartServer_Btn.ForeColor = System.Drawing.Color.White
        Me.StartServer_Btn.Location = New System.Drawing.Point(0, 177)
        Me.StartServer_Btn.Name = "StartServer_Btn"
        Me.StartServer_Btn.Size = New System.Drawing.Size(116, 33)
        Me.StartServer_Btn.TabIndex = 5
        Me.StartServer_Btn.Text = "Start"
        Me.StartServer_Btn.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Black
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Yellow
        Me.Label1.Location = New System.Drawing.Point(13, 72)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 19)
        Me.Label1.TabIndex = 91
        Me.Label1.Text = "Zoom"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Black
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Yellow
        Me.Label2.Location = New System.Drawing.Point(13, 105)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(47, 19)
        Me.Label2.TabIndex = 92
        Me.Label2.Text = "Tilt"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Aerial_Chk
        '
        Me.Aerial_Chk.AutoSize = True
        Me.Aerial_Chk.Checked = True
        Me.Aerial_Chk.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Aerial_Chk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Aerial_Chk.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Aerial_Chk.ForeColor = System.Drawing.Color.LightSkyBlue
        Me.Aerial_Chk.Location = New System.Drawing.Point(16, 40)
        Me.Aerial_Chk.Name = "Aerial_Chk"
        Me.Aerial_Chk.Size = New System.Drawing.Size(60, 20)
        Me.Aerial_Chk.TabIndex = 3
        Me.Aerial_Chk.Text = "Aerial"
        Me.Aerial_Chk.UseVisualStyleBackColor = True
        '
        'Road_Chk
        '
        Me.Road_Chk.AutoSize = True
        Me.Road_Chk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Road_Chk.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Road_Chk.ForeColor = System.Drawing.Color.LightSkyBlue
        Me.Road_Chk.Location = New System.Drawing.Point(82, 40)
        Me.Road_Chk.Name = "Road_Chk"
        Me.Road_Chk.Size = New System.Drawing.Size(56, 20)
        Me.Road_Chk.TabIndex = 4
        Me.Road_Chk.Text = "Road"
        Me.Road_Chk.UseVisualStyleBackColor = True
        '
        'Long_Txt
        '
        Me.Long_Txt.BackColor = System.Drawing.Color.Black
        Me.Long_Txt.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Long_Txt.ForeColor = System.Drawing.Color.DimGray
        Me.Long_Txt.Location = New System.Drawing.Point(13, 268)
        Me.Long_Txt.Name = "Long_Txt"
        Me.Long_Txt.Size = New System.Drawing.Size(63, 13)
        Me.Long_Txt.TabIndex = 99
        Me.Long_Txt.Text = "0"
        '
        'Lat_Txt
        '
        Me.Lat_Txt.BackColor = System.Drawing.Color.Black
        Me.Lat_Txt.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lat_Txt.ForeColor = System.Drawing.Color.DimGray
        Me.Lat_Txt.Location = New System.Drawing.Point(13, 282)
        Me.Lat_Txt.Name = "Lat_Txt"
        Me.Lat_Txt.Size = New System.Drawing.Size(63, 13)
        Me.Lat_Txt.TabIndex = 100
        Me.Lat_Txt.Text = "0"
        '
        'Direction_Txt
        '
        Me.Direction_Txt.BackColor = System.Drawing.Color.Black
        Me.Direction_Txt.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Direction_Txt.ForeColor = System.Drawing.Color.DimGray
        Me.Direction_Txt.Location = New System.Drawing.Point(13, 296)
        Me.Direction_Txt.Name = "Direction_Txt"
        Me.Direction_Txt.Size = New System.Drawing.Size(63, 13)
        Me.Direction_Txt.TabIndex = 101
        Me.Direction_Txt.Text = "0"
        Me.Direction_Txt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroundVelocity_Txt
        '
        Me.GroundVelocity_Txt.BackColor = System.Drawing.Color.Black
        Me.GroundVelocity_Txt.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroundVelocity_Txt.ForeColor = System.Drawing.Color.DimGray
        Me.GroundVelocity_Txt.Location = New System.Drawing.Point(13, 310)
        Me.GroundVelocity_Txt.Name = "GroundVelocity_Txt"
        Me.GroundVelocity_Txt.Size = New System.Drawing.Size(63, 13)
        Me.GroundVelocity_Txt.TabIndex = 102
        Me.GroundVelocity_Txt.Text = "0"
        Me.GroundVelocity_Txt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Alti_Txt
        '
        Me.Alti_Txt.BackColor = System.Drawing.Color.Black
        Me.Alti_Txt.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Alti_Txt.ForeColor = System.Drawing.Color.DimGray
        Me.Alti_Txt.Location = New System.Drawing.Point(13, 324)
        Me.Alti_Txt.Name = "Alti_Txt"
        Me.Alti_Txt.Size = New System.Drawing.Size(63, 13)
        Me.Alti_Txt.TabIndex = 103
        Me.Alti_Txt.Text = "0"
        Me.Alti_Txt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AltiMapsValue_Txt
        '
        Me.AltiMapsValue_Txt.BackColor = System.Drawing.Color.Black
        Me.AltiMapsValue_Txt.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.AltiMapsValue_Txt.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AltiMapsValue_Txt.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.AltiMapsValue_Txt.Location = New System.Drawing.Point(220, 72)
        Me.AltiMapsValue_Txt.Maximum = New Decimal(New Integer() {800000, 0, 0, 0})
        Me.AltiMapsValue_Txt.Name = "AltiMapsValue_Txt"
        Me.AltiMapsValue_Txt.Size = New System.Drawing.Size(103, 22)
        Me.AltiMapsValue_Txt.TabIndex = 104
        Me.AltiMapsValue_Txt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.AltiMapsValue_Txt.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'TiltMapsValue_Txt
        '
        Me.TiltMapsValue_Txt.BackColor = System.Drawing.Color.Black
        Me.TiltMapsValue_Txt.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TiltMapsValue_Txt.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TiltMapsValue_Txt.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TiltMapsValue_Txt.Location = New System.Drawing.Point(220, 105)
        Me.TiltMapsValue_Txt.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.TiltMapsValue_Txt.Name = "TiltMapsValue_Txt"
        Me.TiltMapsValue_Txt.Size = New System.Drawing.Size(103, 22)
        Me.TiltMapsValue_Txt.TabIndex = 105
        Me.TiltMapsValue_Txt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TiltMapsValue_Txt.Value = New Decimal(New Integer() {77, 0, 0, 0})
        '
        'RangeMapsValue_Txt
        '
        Me.RangeMapsValue_Txt.BackColor = System.Drawing.Color.Black
        Me.RangeMapsValue_Txt.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RangeMapsValue_Txt.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RangeMapsValue_Txt.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.RangeMapsValue_Txt.Location = New System.Drawing.Point(220, 138)
        Me.RangeMapsValue_Txt.Maximum = New Decimal(New Integer() {800000, 0, 0, 0})
        Me.RangeMapsValue_Txt.Name = "RangeMapsValue_Txt"
        Me.RangeMapsValue_Txt.Size = New System.Drawing.Size(103, 22)
        Me.RangeMapsValue_Txt.TabIndex = 106
        Me.RangeMapsValue_Txt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.RangeMapsValue_Txt.Value = New Decimal(New Integer() {500, 0, 0, 0})
        '
        'SyncAlt_Chk
        '
        Me.SyncAlt_Chk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SyncAlt_Chk.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SyncAlt_Chk.ForeColor = System.Drawing.Color.LightSkyBlue
        Me.SyncAlt_Chk.Location = New System.Drawing.Point(182, 40)
        Me.SyncAlt_Chk.Name = "SyncAlt_Chk"
        Me.SyncAlt_Chk.Size = New System.Drawing.Size(113, 20)
        Me.SyncAlt_Chk.TabIndex = 107
        Me.SyncAlt_Chk.Text = "Sync Altitude"
        Me.SyncAlt_Chk.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Black
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Yellow
        Me.Label3.Location = New System.Drawing.Point(145, 73)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(73, 19)
        Me.Label3.TabIndex = 108
        Me.Label3.Text = "Altitude"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Black
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Yellow
        Me.Label4.Location = New System.Drawing.Point(144, 106)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(73, 19)
        Me.Label4.TabIndex = 109
        Me.Label4.Text = "Tilt"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Black
        Me.Label5.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Yellow
        Me.Label5.Location = New System.Drawing.Point(144, 139)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(73, 19)
        Me.Label5.TabIndex = 110
        Me.Label5.Text = "Range"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SelectEarth_Chk
        '
        Me.SelectEarth_Chk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SelectEarth_Chk.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SelectEarth_Chk.ForeColor = System.Drawing.Color.DodgerBlue
        Me.SelectEarth_Chk.Location = New System.Drawing.Point(200, 11)
        Me.SelectEarth_Chk.Name = "SelectEarth_Chk"
        Me.SelectEarth_Chk.Size = New System.Drawing.Size(76, 20)
        Me.SelectEarth_Chk.TabIndex = 113
        Me.SelectEarth_Chk.Text = "EARTH"
        Me.SelectEarth_Chk.UseVisualStyleBackColor = True
        '
        'SelectBing_Chk
        '
        Me.SelectBing_Chk.Checked = True
        Me.SelectBing_Chk.CheckState = System.Windows.Forms.CheckState.Checked
        Me.SelectBing_Chk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SelectBing_Chk.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SelectBing_Chk.ForeColor = System.Drawing.Color.DodgerBlue
        Me.SelectBing_Chk.Location = New System.Drawing.Point(43, 11)
        Me.SelectBing_Chk.Name = "SelectBing_Chk"
        Me.SelectBing_Chk.Size = New System.Drawing.Size(58, 20)
        Me.SelectBing_Chk.TabIndex = 114
        Me.SelectBing_Chk.Text = "BING"
        Me.SelectBing_Chk.UseVisualStyleBackColor = True
        '
        'RefreshMaps_Btn
        '
        Me.RefreshMaps_Btn.BackColor = System.Drawing.Color.Green
        Me.RefreshMaps_Btn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RefreshMaps_Btn.FlatAppearance.BorderSize = 0
        Me.RefreshMaps_Btn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RefreshMaps_Btn.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RefreshMaps_Btn.ForeColor = System.Drawing.Color.Black
        Me.RefreshMaps_Btn.Location = New System.Drawing.Point(242, 177)
        Me.RefreshMaps_Btn.Name = "RefreshMaps_Btn"
        Me.RefreshMaps_Btn.Size = New System.Drawing.Size(95, 33)
        Me.RefreshMaps_Btn.TabIndex = 115
        Me.RefreshMaps_Btn.Text = "Refresh"
        Me.RefreshMaps_Btn.UseVisualStyleBackColor = False
        '
        'Pause_Btn
        '
        Me.Pause_Btn.BackColor = System.Drawing.Color.Indigo
        Me.Pause_Btn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Pause_Btn.FlatAppearance.BorderSize = 0
        Me.Pause_Btn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Pause_Btn.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pause_Btn.ForeColor = System.Drawing.Color.White
        Me.Pause_Btn.Location = New System.Drawing.Point(117, 177)
        Me.Pause_Btn.Name = "Pause_Btn"
        Me.Pause_Btn.Size = New System.Drawing.Size(125, 33)
        Me.Pause_Btn.TabIndex = 116
        Me.Pause_Btn.Text = "Pause"
        Me.Pause_Btn.UseVisualStyleBackColor = False
        '
        'Main_Frm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(337, 210)
        Me.Controls.Add(Me.Pause_Btn)
        Me.Controls.Add(Me.RefreshMaps_Btn)
        Me.Controls.Add(Me.SelectBing_Chk)
        Me.Controls.Add(Me.SelectEarth_Chk)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.SyncAlt_Chk)
        Me.Controls.Add(Me.RangeMapsValue_Txt)
        Me.Controls.Add(Me.TiltMapsValue_Txt)
        Me.Controls.Add(Me.AltiMapsValue_Txt)
        Me.Controls.Add(Me.Alti_Txt)
        Me.Controls.Add(Me.GroundVelocity_Txt)
        Me.Controls.Add(Me.Direction_Txt)
        Me.Controls.Add(Me.Lat_Txt)
        Me.Controls.Add(Me.Long_Txt)
        Me.Controls.Add(Me.Road_Chk)
        Me.Controls.Add(Me.Aerial_Chk)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.StartServer_Btn)
        Me.Controls.Add(Me.TiltBingValue_Txt)
        Me.Controls.Add(Me.ZommValueMaps_Txt)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(233, 225)
        Me.Name = "Main_Frm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MFS2020 Maps"
        CType(Me.ZommValueMaps_Txt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TiltBingValue_Txt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AltiMapsValue_Txt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TiltMapsValue_Txt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RangeMapsValue_Txt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TimO As Timer
    Friend WithEvents ZommValueMaps_Txt As NumericUpDown
    Friend WithEvents TiltBingValue_Txt As NumericUpDown
    Friend WithEvents StartServer_Btn As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Aerial_Chk As CheckBox
    Friend WithEvents Road_Chk As CheckBox
    Friend WithEvents Long_Txt As Label
    Friend WithEvents Lat_Txt As Label
    Friend WithEvents Direction_Txt As Label
    Friend WithEvents GroundVelocity_Txt As Label
    Friend WithEvents Alti_Txt As Label
    Friend WithEvents AltiMapsValue_Txt As NumericUpDown
    Friend WithEvents TiltMapsValue_Txt As NumericUpDown
    Friend WithEvents RangeMapsValue_Txt As NumericUpDown
    Friend WithEvents SyncAlt_Chk As CheckBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents SelectEarth_Chk As CheckBox
    Friend WithEvents SelectBing_Chk As CheckBox
    Friend WithEvents RefreshMaps_Btn As Button
    Friend WithEvents Pause_Btn As Button
End Class
