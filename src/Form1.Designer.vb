<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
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

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Open = New System.Windows.Forms.Button()
        Me.Claimed = New System.Windows.Forms.Button()
        Me.Enable = New System.Windows.Forms.Button()
        Me.Close = New System.Windows.Forms.Button()
        Me.Release = New System.Windows.Forms.Button()
        Me.Disable = New System.Windows.Forms.Button()
        Me.Data_Event_Enable = New System.Windows.Forms.Button()
        Me.Compare_Firmware_Version = New System.Windows.Forms.Button()
        Me.Update_Firmware = New System.Windows.Forms.Button()
        Me.Open_File = New System.Windows.Forms.Button()
        Me.Auto_Data_Event_Enable = New System.Windows.Forms.CheckBox()
        Me.Status = New System.Windows.Forms.Label()
        Me.Type = New System.Windows.Forms.Label()
        Me.Data = New System.Windows.Forms.Label()
        Me.dStatus = New System.Windows.Forms.Label()
        Me.dType = New System.Windows.Forms.Label()
        Me.dData = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.CO = New System.Windows.Forms.Label()
        Me.CoFilename = New System.Windows.Forms.Label()
        Me.CoDescription = New System.Windows.Forms.Label()
        Me.CoVersion = New System.Windows.Forms.Label()
        Me.CoCopyright = New System.Windows.Forms.Label()
        Me.SO = New System.Windows.Forms.Label()
        Me.SoFilename = New System.Windows.Forms.Label()
        Me.SoDescription = New System.Windows.Forms.Label()
        Me.SoVersion = New System.Windows.Forms.Label()
        Me.SoCopyright = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.AxOPOSScanner1 = New AxOposScanner_CCO.AxOPOSScanner()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.AxOPOSScanner1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Open
        '
        Me.Open.Location = New System.Drawing.Point(7, 6)
        Me.Open.Name = "Open"
        Me.Open.Size = New System.Drawing.Size(80, 21)
        Me.Open.TabIndex = 0
        Me.Open.Text = "Open Scanner"
        Me.Open.UseVisualStyleBackColor = True
        '
        'Claimed
        '
        Me.Claimed.Enabled = False
        Me.Claimed.Location = New System.Drawing.Point(7, 33)
        Me.Claimed.Name = "Claimed"
        Me.Claimed.Size = New System.Drawing.Size(80, 21)
        Me.Claimed.TabIndex = 1
        Me.Claimed.Text = "Claimed"
        Me.Claimed.UseVisualStyleBackColor = True
        '
        'Enable
        '
        Me.Enable.Enabled = False
        Me.Enable.Location = New System.Drawing.Point(7, 61)
        Me.Enable.Name = "Enable"
        Me.Enable.Size = New System.Drawing.Size(80, 21)
        Me.Enable.TabIndex = 3
        Me.Enable.Text = "Enable"
        Me.Enable.UseVisualStyleBackColor = True
        '
        'Close
        '
        Me.Close.Enabled = False
        Me.Close.Location = New System.Drawing.Point(114, 6)
        Me.Close.Name = "Close"
        Me.Close.Size = New System.Drawing.Size(84, 22)
        Me.Close.TabIndex = 4
        Me.Close.Text = "Close Scanner"
        Me.Close.UseVisualStyleBackColor = True
        '
        'Release
        '
        Me.Release.Enabled = False
        Me.Release.Location = New System.Drawing.Point(114, 34)
        Me.Release.Name = "Release"
        Me.Release.Size = New System.Drawing.Size(84, 21)
        Me.Release.TabIndex = 5
        Me.Release.Text = "Release"
        Me.Release.UseVisualStyleBackColor = True
        '
        'Disable
        '
        Me.Disable.Enabled = False
        Me.Disable.Location = New System.Drawing.Point(114, 61)
        Me.Disable.Name = "Disable"
        Me.Disable.Size = New System.Drawing.Size(84, 21)
        Me.Disable.TabIndex = 6
        Me.Disable.Text = "Disable"
        Me.Disable.UseVisualStyleBackColor = True
        '
        'Data_Event_Enable
        '
        Me.Data_Event_Enable.Enabled = False
        Me.Data_Event_Enable.Location = New System.Drawing.Point(8, 88)
        Me.Data_Event_Enable.Name = "Data_Event_Enable"
        Me.Data_Event_Enable.Size = New System.Drawing.Size(190, 21)
        Me.Data_Event_Enable.TabIndex = 8
        Me.Data_Event_Enable.Text = "Data Event Enable"
        Me.Data_Event_Enable.UseVisualStyleBackColor = True
        '
        'Compare_Firmware_Version
        '
        Me.Compare_Firmware_Version.Enabled = False
        Me.Compare_Firmware_Version.Location = New System.Drawing.Point(7, 137)
        Me.Compare_Firmware_Version.Name = "Compare_Firmware_Version"
        Me.Compare_Firmware_Version.Size = New System.Drawing.Size(144, 20)
        Me.Compare_Firmware_Version.TabIndex = 9
        Me.Compare_Firmware_Version.Text = "Compare Firmware Version"
        Me.Compare_Firmware_Version.UseVisualStyleBackColor = True
        '
        'Update_Firmware
        '
        Me.Update_Firmware.Enabled = False
        Me.Update_Firmware.Location = New System.Drawing.Point(7, 163)
        Me.Update_Firmware.Name = "Update_Firmware"
        Me.Update_Firmware.Size = New System.Drawing.Size(144, 21)
        Me.Update_Firmware.TabIndex = 10
        Me.Update_Firmware.Text = "Update Firmware"
        Me.Update_Firmware.UseVisualStyleBackColor = True
        '
        'Open_File
        '
        Me.Open_File.Enabled = False
        Me.Open_File.Location = New System.Drawing.Point(157, 115)
        Me.Open_File.Name = "Open_File"
        Me.Open_File.Size = New System.Drawing.Size(41, 69)
        Me.Open_File.TabIndex = 11
        Me.Open_File.Text = "Open File"
        Me.Open_File.UseVisualStyleBackColor = True
        '
        'Auto_Data_Event_Enable
        '
        Me.Auto_Data_Event_Enable.AutoSize = True
        Me.Auto_Data_Event_Enable.Enabled = False
        Me.Auto_Data_Event_Enable.Location = New System.Drawing.Point(8, 115)
        Me.Auto_Data_Event_Enable.Name = "Auto_Data_Event_Enable"
        Me.Auto_Data_Event_Enable.Size = New System.Drawing.Size(136, 16)
        Me.Auto_Data_Event_Enable.TabIndex = 12
        Me.Auto_Data_Event_Enable.Text = "Auto Data Event Enable"
        Me.Auto_Data_Event_Enable.UseVisualStyleBackColor = True
        '
        'Status
        '
        Me.Status.AutoSize = True
        Me.Status.Location = New System.Drawing.Point(10, 8)
        Me.Status.Name = "Status"
        Me.Status.Size = New System.Drawing.Size(35, 12)
        Me.Status.TabIndex = 13
        Me.Status.Text = "Status:"
        '
        'Type
        '
        Me.Type.AutoSize = True
        Me.Type.Location = New System.Drawing.Point(10, 32)
        Me.Type.Name = "Type"
        Me.Type.Size = New System.Drawing.Size(32, 12)
        Me.Type.TabIndex = 14
        Me.Type.Text = "Type:"
        '
        'Data
        '
        Me.Data.AutoSize = True
        Me.Data.Location = New System.Drawing.Point(10, 58)
        Me.Data.Name = "Data"
        Me.Data.Size = New System.Drawing.Size(29, 12)
        Me.Data.TabIndex = 15
        Me.Data.Text = "Data:"
        '
        'dStatus
        '
        Me.dStatus.AutoSize = True
        Me.dStatus.Location = New System.Drawing.Point(51, 8)
        Me.dStatus.Name = "dStatus"
        Me.dStatus.Size = New System.Drawing.Size(0, 12)
        Me.dStatus.TabIndex = 16
        '
        'dType
        '
        Me.dType.AutoSize = True
        Me.dType.Location = New System.Drawing.Point(51, 32)
        Me.dType.Name = "dType"
        Me.dType.Size = New System.Drawing.Size(0, 12)
        Me.dType.TabIndex = 17
        '
        'dData
        '
        Me.dData.AutoSize = True
        Me.dData.Location = New System.Drawing.Point(51, 58)
        Me.dData.Name = "dData"
        Me.dData.Size = New System.Drawing.Size(0, 12)
        Me.dData.TabIndex = 18
        '
        'CO
        '
        Me.CO.AutoSize = True
        Me.CO.Location = New System.Drawing.Point(7, 4)
        Me.CO.Name = "CO"
        Me.CO.Size = New System.Drawing.Size(136, 12)
        Me.CO.TabIndex = 19
        Me.CO.Text = "Control Object Information:"
        '
        'CoFilename
        '
        Me.CoFilename.AutoSize = True
        Me.CoFilename.Location = New System.Drawing.Point(256, 0)
        Me.CoFilename.Name = "CoFilename"
        Me.CoFilename.Size = New System.Drawing.Size(56, 12)
        Me.CoFilename.TabIndex = 20
        Me.CoFilename.Text = "Filename:  "
        Me.CoFilename.Visible = False
        '
        'CoDescription
        '
        Me.CoDescription.AutoSize = True
        Me.CoDescription.Location = New System.Drawing.Point(13, 23)
        Me.CoDescription.Name = "CoDescription"
        Me.CoDescription.Size = New System.Drawing.Size(64, 12)
        Me.CoDescription.TabIndex = 21
        Me.CoDescription.Text = "Description: "
        '
        'CoVersion
        '
        Me.CoVersion.AutoSize = True
        Me.CoVersion.Location = New System.Drawing.Point(13, 42)
        Me.CoVersion.Name = "CoVersion"
        Me.CoVersion.Size = New System.Drawing.Size(44, 12)
        Me.CoVersion.TabIndex = 22
        Me.CoVersion.Text = "Version:"
        '
        'CoCopyright
        '
        Me.CoCopyright.AutoSize = True
        Me.CoCopyright.Location = New System.Drawing.Point(13, 60)
        Me.CoCopyright.Name = "CoCopyright"
        Me.CoCopyright.Size = New System.Drawing.Size(56, 12)
        Me.CoCopyright.TabIndex = 23
        Me.CoCopyright.Text = "Copyright:"
        '
        'SO
        '
        Me.SO.AutoSize = True
        Me.SO.Location = New System.Drawing.Point(7, 87)
        Me.SO.Name = "SO"
        Me.SO.Size = New System.Drawing.Size(134, 12)
        Me.SO.TabIndex = 24
        Me.SO.Text = "Service Object Information:"
        '
        'SoFilename
        '
        Me.SoFilename.AutoSize = True
        Me.SoFilename.Location = New System.Drawing.Point(191, 0)
        Me.SoFilename.Name = "SoFilename"
        Me.SoFilename.Size = New System.Drawing.Size(59, 12)
        Me.SoFilename.TabIndex = 25
        Me.SoFilename.Text = "Filename:   "
        Me.SoFilename.Visible = False
        '
        'SoDescription
        '
        Me.SoDescription.AutoSize = True
        Me.SoDescription.Location = New System.Drawing.Point(13, 108)
        Me.SoDescription.Name = "SoDescription"
        Me.SoDescription.Size = New System.Drawing.Size(70, 12)
        Me.SoDescription.TabIndex = 26
        Me.SoDescription.Text = "Description:   "
        '
        'SoVersion
        '
        Me.SoVersion.AutoSize = True
        Me.SoVersion.Location = New System.Drawing.Point(13, 127)
        Me.SoVersion.Name = "SoVersion"
        Me.SoVersion.Size = New System.Drawing.Size(53, 12)
        Me.SoVersion.TabIndex = 27
        Me.SoVersion.Text = "Version:   "
        '
        'SoCopyright
        '
        Me.SoCopyright.AutoSize = True
        Me.SoCopyright.Location = New System.Drawing.Point(13, 147)
        Me.SoCopyright.Name = "SoCopyright"
        Me.SoCopyright.Size = New System.Drawing.Size(65, 12)
        Me.SoCopyright.TabIndex = 28
        Me.SoCopyright.Text = "Copyright:   "
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.Auto_Data_Event_Enable)
        Me.Panel1.Controls.Add(Me.Open_File)
        Me.Panel1.Controls.Add(Me.Update_Firmware)
        Me.Panel1.Controls.Add(Me.Compare_Firmware_Version)
        Me.Panel1.Controls.Add(Me.Data_Event_Enable)
        Me.Panel1.Controls.Add(Me.Disable)
        Me.Panel1.Controls.Add(Me.Release)
        Me.Panel1.Controls.Add(Me.Close)
        Me.Panel1.Controls.Add(Me.Enable)
        Me.Panel1.Controls.Add(Me.Claimed)
        Me.Panel1.Controls.Add(Me.Open)
        Me.Panel1.Location = New System.Drawing.Point(12, 6)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(203, 196)
        Me.Panel1.TabIndex = 29
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.PictureBox1)
        Me.Panel2.Controls.Add(Me.SoVersion)
        Me.Panel2.Controls.Add(Me.SoDescription)
        Me.Panel2.Controls.Add(Me.SoFilename)
        Me.Panel2.Controls.Add(Me.SoCopyright)
        Me.Panel2.Controls.Add(Me.SO)
        Me.Panel2.Controls.Add(Me.CoCopyright)
        Me.Panel2.Controls.Add(Me.CoVersion)
        Me.Panel2.Controls.Add(Me.CoDescription)
        Me.Panel2.Controls.Add(Me.CoFilename)
        Me.Panel2.Controls.Add(Me.CO)
        Me.Panel2.Location = New System.Drawing.Point(224, 8)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(556, 194)
        Me.Panel2.TabIndex = 30
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.InitialImage = Nothing
        Me.PictureBox1.Location = New System.Drawing.Point(362, 108)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(192, 84)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 30
        Me.PictureBox1.TabStop = False
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.AxOPOSScanner1)
        Me.Panel3.Controls.Add(Me.ProgressBar1)
        Me.Panel3.Controls.Add(Me.dData)
        Me.Panel3.Controls.Add(Me.dType)
        Me.Panel3.Controls.Add(Me.dStatus)
        Me.Panel3.Controls.Add(Me.Data)
        Me.Panel3.Controls.Add(Me.Type)
        Me.Panel3.Controls.Add(Me.Status)
        Me.Panel3.Location = New System.Drawing.Point(12, 215)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(768, 139)
        Me.Panel3.TabIndex = 31
        '
        'AxOPOSScanner1
        '
        Me.AxOPOSScanner1.Enabled = True
        Me.AxOPOSScanner1.Location = New System.Drawing.Point(488, 35)
        Me.AxOPOSScanner1.Name = "AxOPOSScanner1"
        Me.AxOPOSScanner1.OcxState = CType(resources.GetObject("AxOPOSScanner1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxOPOSScanner1.Size = New System.Drawing.Size(192, 192)
        Me.AxOPOSScanner1.TabIndex = 20
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(28, 99)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(709, 21)
        Me.ProgressBar1.TabIndex = 19
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(792, 366)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form1"
        Me.Text = "Ixlera"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.AxOPOSScanner1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Open As System.Windows.Forms.Button
    Friend WithEvents Claimed As System.Windows.Forms.Button
    Friend WithEvents Enable As System.Windows.Forms.Button
    Friend WithEvents Close As System.Windows.Forms.Button
    Friend WithEvents Release As System.Windows.Forms.Button
    Friend WithEvents Disable As System.Windows.Forms.Button
    Friend WithEvents Data_Event_Enable As System.Windows.Forms.Button
    Friend WithEvents Compare_Firmware_Version As System.Windows.Forms.Button
    Friend WithEvents Update_Firmware As System.Windows.Forms.Button
    Friend WithEvents Open_File As System.Windows.Forms.Button
    Friend WithEvents Auto_Data_Event_Enable As System.Windows.Forms.CheckBox
    Friend WithEvents Status As System.Windows.Forms.Label
    Friend WithEvents Type As System.Windows.Forms.Label
    Friend WithEvents Data As System.Windows.Forms.Label
    Friend WithEvents dStatus As System.Windows.Forms.Label
    Friend WithEvents dType As System.Windows.Forms.Label
    Friend WithEvents dData As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents CO As System.Windows.Forms.Label
    Friend WithEvents CoFilename As System.Windows.Forms.Label
    Friend WithEvents CoDescription As System.Windows.Forms.Label
    Friend WithEvents CoVersion As System.Windows.Forms.Label
    Friend WithEvents CoCopyright As System.Windows.Forms.Label
    Friend WithEvents SO As System.Windows.Forms.Label
    Friend WithEvents SoFilename As System.Windows.Forms.Label
    Friend WithEvents SoDescription As System.Windows.Forms.Label
    Friend WithEvents SoVersion As System.Windows.Forms.Label
    Friend WithEvents SoCopyright As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents AxOPOSScanner1 As AxOposScanner_CCO.AxOPOSScanner

End Class
