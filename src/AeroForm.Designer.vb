<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AeroForm
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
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

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AeroForm))
        Me.TimerChrono = New System.Windows.Forms.Timer(Me.components)
        Me.LabelWeaponName = New System.Windows.Forms.Label()
        Me.TimerROF = New System.Windows.Forms.Timer(Me.components)
        Me.TimerReload = New System.Windows.Forms.Timer(Me.components)
        Me.TimerAutoFire = New System.Windows.Forms.Timer(Me.components)
        Me.ComboBoxSessionTime = New System.Windows.Forms.ComboBox()
        Me.PictureBox11 = New System.Windows.Forms.PictureBox()
        Me.PictureBoxSessionTime = New System.Windows.Forms.PictureBox()
        Me.PictureBox10 = New System.Windows.Forms.PictureBox()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.PictureBoxCartridge = New System.Windows.Forms.PictureBox()
        Me.PictureBoxInsect = New System.Windows.Forms.PictureBox()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ComboBoxDifficulty = New System.Windows.Forms.ComboBox()
        Me.PictureBoxDifficulty = New System.Windows.Forms.PictureBox()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxSessionTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxCartridge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxInsect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxDifficulty, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TimerChrono
        '
        Me.TimerChrono.Interval = 1000
        '
        'LabelWeaponName
        '
        Me.LabelWeaponName.AutoSize = True
        Me.LabelWeaponName.BackColor = System.Drawing.Color.Transparent
        Me.LabelWeaponName.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelWeaponName.ForeColor = System.Drawing.Color.Black
        Me.LabelWeaponName.Location = New System.Drawing.Point(65, 0)
        Me.LabelWeaponName.Name = "LabelWeaponName"
        Me.LabelWeaponName.Size = New System.Drawing.Size(104, 14)
        Me.LabelWeaponName.TabIndex = 8
        Me.LabelWeaponName.Text = "Name : Desert Eagle"
        '
        'TimerROF
        '
        Me.TimerROF.Interval = 1000
        '
        'TimerReload
        '
        Me.TimerReload.Interval = 1000
        '
        'TimerAutoFire
        '
        '
        'ComboBoxSessionTime
        '
        Me.ComboBoxSessionTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxSessionTime.ForeColor = System.Drawing.Color.White
        Me.ComboBoxSessionTime.FormattingEnabled = True
        Me.ComboBoxSessionTime.Items.AddRange(New Object() {"30", "60", "120", "240"})
        Me.ComboBoxSessionTime.Location = New System.Drawing.Point(339, 235)
        Me.ComboBoxSessionTime.Name = "ComboBoxSessionTime"
        Me.ComboBoxSessionTime.Size = New System.Drawing.Size(64, 21)
        Me.ComboBoxSessionTime.TabIndex = 0
        Me.ComboBoxSessionTime.TabStop = False
        Me.ComboBoxSessionTime.Visible = False
        '
        'PictureBox11
        '
        Me.PictureBox11.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox11.Image = CType(resources.GetObject("PictureBox11.Image"), System.Drawing.Image)
        Me.PictureBox11.Location = New System.Drawing.Point(262, 106)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(141, 41)
        Me.PictureBox11.TabIndex = 16
        Me.PictureBox11.TabStop = False
        '
        'PictureBoxSessionTime
        '
        Me.PictureBoxSessionTime.BackColor = System.Drawing.Color.Transparent
        Me.PictureBoxSessionTime.Image = Global.PelviRel.My.Resources.Resources.SessionTime120
        Me.PictureBoxSessionTime.Location = New System.Drawing.Point(283, 153)
        Me.PictureBoxSessionTime.Name = "PictureBoxSessionTime"
        Me.PictureBoxSessionTime.Size = New System.Drawing.Size(120, 39)
        Me.PictureBoxSessionTime.TabIndex = 15
        Me.PictureBoxSessionTime.TabStop = False
        '
        'PictureBox10
        '
        Me.PictureBox10.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox10.Image = Global.PelviRel.My.Resources.Resources.Weapon_PSG1
        Me.PictureBox10.Location = New System.Drawing.Point(192, 192)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(64, 64)
        Me.PictureBox10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox10.TabIndex = 14
        Me.PictureBox10.TabStop = False
        '
        'PictureBox9
        '
        Me.PictureBox9.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox9.Image = Global.PelviRel.My.Resources.Resources.Weapon_AK47
        Me.PictureBox9.Location = New System.Drawing.Point(128, 192)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(64, 64)
        Me.PictureBox9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox9.TabIndex = 13
        Me.PictureBox9.TabStop = False
        '
        'PictureBox8
        '
        Me.PictureBox8.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox8.Image = Global.PelviRel.My.Resources.Resources.Weapon_MP5
        Me.PictureBox8.Location = New System.Drawing.Point(64, 192)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(64, 64)
        Me.PictureBox8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox8.TabIndex = 12
        Me.PictureBox8.TabStop = False
        '
        'PictureBoxCartridge
        '
        Me.PictureBoxCartridge.BackColor = System.Drawing.Color.Transparent
        Me.PictureBoxCartridge.Location = New System.Drawing.Point(269, 192)
        Me.PictureBoxCartridge.Name = "PictureBoxCartridge"
        Me.PictureBoxCartridge.Size = New System.Drawing.Size(64, 64)
        Me.PictureBoxCartridge.TabIndex = 11
        Me.PictureBoxCartridge.TabStop = False
        Me.PictureBoxCartridge.Visible = False
        '
        'PictureBoxInsect
        '
        Me.PictureBoxInsect.BackColor = System.Drawing.Color.Transparent
        Me.PictureBoxInsect.Location = New System.Drawing.Point(339, 192)
        Me.PictureBoxInsect.Name = "PictureBoxInsect"
        Me.PictureBoxInsect.Size = New System.Drawing.Size(64, 64)
        Me.PictureBoxInsect.TabIndex = 7
        Me.PictureBoxInsect.TabStop = False
        Me.PictureBoxInsect.Visible = False
        '
        'PictureBox7
        '
        Me.PictureBox7.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox7.Image = Global.PelviRel.My.Resources.Resources.Weapon_UMP45
        Me.PictureBox7.Location = New System.Drawing.Point(0, 192)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(64, 64)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox7.TabIndex = 6
        Me.PictureBox7.TabStop = False
        '
        'PictureBox6
        '
        Me.PictureBox6.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(0, 128)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(64, 64)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox6.TabIndex = 5
        Me.PictureBox6.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(0, 64)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(64, 64)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox5.TabIndex = 4
        Me.PictureBox5.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(64, 64)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox4.TabIndex = 3
        Me.PictureBox4.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(262, 59)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(141, 41)
        Me.PictureBox3.TabIndex = 2
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(262, 12)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(141, 41)
        Me.PictureBox2.TabIndex = 1
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(64, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(192, 192)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'ComboBoxDifficulty
        '
        Me.ComboBoxDifficulty.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxDifficulty.ForeColor = System.Drawing.Color.White
        Me.ComboBoxDifficulty.FormattingEnabled = True
        Me.ComboBoxDifficulty.Items.AddRange(New Object() {"EASY", "MEDIUM", "HARD"})
        Me.ComboBoxDifficulty.Location = New System.Drawing.Point(269, 235)
        Me.ComboBoxDifficulty.Name = "ComboBoxDifficulty"
        Me.ComboBoxDifficulty.Size = New System.Drawing.Size(64, 21)
        Me.ComboBoxDifficulty.TabIndex = 17
        Me.ComboBoxDifficulty.TabStop = False
        Me.ComboBoxDifficulty.Visible = False
        '
        'PictureBoxDifficulty
        '
        Me.PictureBoxDifficulty.BackColor = System.Drawing.Color.Transparent
        Me.PictureBoxDifficulty.Image = Global.PelviRel.My.Resources.Resources.Difficulty_Easy
        Me.PictureBoxDifficulty.Location = New System.Drawing.Point(283, 192)
        Me.PictureBoxDifficulty.Name = "PictureBoxDifficulty"
        Me.PictureBoxDifficulty.Size = New System.Drawing.Size(120, 39)
        Me.PictureBoxDifficulty.TabIndex = 18
        Me.PictureBoxDifficulty.TabStop = False
        '
        'AeroForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(409, 257)
        Me.Controls.Add(Me.PictureBoxDifficulty)
        Me.Controls.Add(Me.ComboBoxDifficulty)
        Me.Controls.Add(Me.PictureBox11)
        Me.Controls.Add(Me.PictureBoxSessionTime)
        Me.Controls.Add(Me.ComboBoxSessionTime)
        Me.Controls.Add(Me.PictureBox10)
        Me.Controls.Add(Me.PictureBox9)
        Me.Controls.Add(Me.PictureBox8)
        Me.Controls.Add(Me.PictureBoxCartridge)
        Me.Controls.Add(Me.LabelWeaponName)
        Me.Controls.Add(Me.PictureBoxInsect)
        Me.Controls.Add(Me.PictureBox7)
        Me.Controls.Add(Me.PictureBox6)
        Me.Controls.Add(Me.PictureBox5)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimumSize = New System.Drawing.Size(415, 285)
        Me.Name = "AeroForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DesShooter - Main menu - v1.0 - BraraVex Interactive"
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxSessionTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxCartridge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxInsect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxDifficulty, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents TimerChrono As System.Windows.Forms.Timer
    Friend WithEvents PictureBoxInsect As System.Windows.Forms.PictureBox
    Friend WithEvents LabelWeaponName As System.Windows.Forms.Label
    Friend WithEvents TimerROF As System.Windows.Forms.Timer
    Friend WithEvents TimerReload As System.Windows.Forms.Timer
    Friend WithEvents PictureBoxCartridge As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents TimerAutoFire As System.Windows.Forms.Timer
    Friend WithEvents ComboBoxSessionTime As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBoxSessionTime As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox11 As System.Windows.Forms.PictureBox
    Friend WithEvents ComboBoxDifficulty As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBoxDifficulty As System.Windows.Forms.PictureBox

End Class
