<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.cmbTrigger = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmbChannel = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtGrabTime = New System.Windows.Forms.TextBox
        Me.btnFreerun = New System.Windows.Forms.Button
        Me.btnGrab = New System.Windows.Forms.Button
        Me.btnSaveImage = New System.Windows.Forms.Button
        Me.btnResetVideoConfFile = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.trcBinLevel = New System.Windows.Forms.TrackBar
        Me.txtBinLevel = New System.Windows.Forms.TextBox
        Me.cmbImageType = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.trcExposure = New System.Windows.Forms.TrackBar
        Me.txtExposure = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lbVideoOffsetMax = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lbVideoOffsetMin = New System.Windows.Forms.Label
        Me.trcOffSet = New System.Windows.Forms.TrackBar
        Me.txtOffset = New System.Windows.Forms.TextBox
        Me.chkAScope = New System.Windows.Forms.CheckBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.btnDispFull = New System.Windows.Forms.Button
        Me.btnDisp1 = New System.Windows.Forms.Button
        Me.btnDispPlus = New System.Windows.Forms.Button
        Me.btnDispMinus = New System.Windows.Forms.Button
        Me.AxFvxDisplayEx1 = New AxFVXCOMDISPLAYEXLib.AxFvxDisplayEx
        Me.AxFvxDisplayEx2 = New AxFVXCOMDISPLAYEXLib.AxFvxDisplayEx
        Me.AxFvxDisplayEx3 = New AxFVXCOMDISPLAYEXLib.AxFvxDisplayEx
        Me.AxFvxDisplayEx4 = New AxFVXCOMDISPLAYEXLib.AxFvxDisplayEx
        Me.AxFvxFileAccess1 = New AxFVXCOMFILEACCESSLib.AxFvxFileAccess
        Me.AxFvxImage1 = New AxFVXCOMIMAGELib.AxFvxImage
        Me.AxFvxVideo1 = New AxFVXCOMVIDEOLib.AxFvxVideo
        Me.AxFvxPerformanceCounter1 = New AxFVXCOMPERFORMANCECOUNTERLib.AxFvxPerformanceCounter
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox3.SuspendLayout()
        CType(Me.trcBinLevel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.trcExposure, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.trcOffSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.AxFvxDisplayEx1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxFvxDisplayEx2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxFvxDisplayEx3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxFvxDisplayEx4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxFvxFileAccess1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxFvxImage1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxFvxVideo1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxFvxPerformanceCounter1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmbTrigger
        '
        Me.cmbTrigger.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTrigger.FormattingEnabled = True
        Me.cmbTrigger.Location = New System.Drawing.Point(95, 93)
        Me.cmbTrigger.Name = "cmbTrigger"
        Me.cmbTrigger.Size = New System.Drawing.Size(142, 20)
        Me.cmbTrigger.TabIndex = 46
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(31, 96)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 12)
        Me.Label2.TabIndex = 48
        Me.Label2.Text = "トリガモード"
        '
        'cmbChannel
        '
        Me.cmbChannel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbChannel.FormattingEnabled = True
        Me.cmbChannel.Location = New System.Drawing.Point(95, 67)
        Me.cmbChannel.Name = "cmbChannel"
        Me.cmbChannel.Size = New System.Drawing.Size(78, 20)
        Me.cmbChannel.TabIndex = 45
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 70)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(78, 12)
        Me.Label1.TabIndex = 47
        Me.Label1.Text = "ビデオチャンネル"
        '
        'txtGrabTime
        '
        Me.txtGrabTime.Enabled = False
        Me.txtGrabTime.Location = New System.Drawing.Point(6, 22)
        Me.txtGrabTime.Name = "txtGrabTime"
        Me.txtGrabTime.ReadOnly = True
        Me.txtGrabTime.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtGrabTime.Size = New System.Drawing.Size(105, 19)
        Me.txtGrabTime.TabIndex = 42
        '
        'btnFreerun
        '
        Me.btnFreerun.Location = New System.Drawing.Point(213, 12)
        Me.btnFreerun.Name = "btnFreerun"
        Me.btnFreerun.Size = New System.Drawing.Size(90, 39)
        Me.btnFreerun.TabIndex = 44
        Me.btnFreerun.Text = "Freerun"
        Me.btnFreerun.UseVisualStyleBackColor = True
        '
        'btnGrab
        '
        Me.btnGrab.Location = New System.Drawing.Point(117, 12)
        Me.btnGrab.Name = "btnGrab"
        Me.btnGrab.Size = New System.Drawing.Size(90, 39)
        Me.btnGrab.TabIndex = 43
        Me.btnGrab.Text = "Grab"
        Me.btnGrab.UseVisualStyleBackColor = True
        '
        'btnSaveImage
        '
        Me.btnSaveImage.Location = New System.Drawing.Point(163, 444)
        Me.btnSaveImage.Name = "btnSaveImage"
        Me.btnSaveImage.Size = New System.Drawing.Size(139, 26)
        Me.btnSaveImage.TabIndex = 55
        Me.btnSaveImage.Text = "画像ファイル保存"
        Me.btnSaveImage.UseVisualStyleBackColor = True
        '
        'btnResetVideoConfFile
        '
        Me.btnResetVideoConfFile.Location = New System.Drawing.Point(137, 408)
        Me.btnResetVideoConfFile.Name = "btnResetVideoConfFile"
        Me.btnResetVideoConfFile.Size = New System.Drawing.Size(167, 28)
        Me.btnResetVideoConfFile.TabIndex = 54
        Me.btnResetVideoConfFile.Text = "ビデオ設定ファイル再選択"
        Me.btnResetVideoConfFile.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.trcBinLevel)
        Me.GroupBox3.Controls.Add(Me.txtBinLevel)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 329)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(296, 73)
        Me.GroupBox3.TabIndex = 53
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "ハードウェア２値化レベル"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(255, 15)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(23, 12)
        Me.Label11.TabIndex = 4
        Me.Label11.Text = "255"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(78, 15)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(11, 12)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "0"
        '
        'trcBinLevel
        '
        Me.trcBinLevel.Location = New System.Drawing.Point(70, 27)
        Me.trcBinLevel.Maximum = 255
        Me.trcBinLevel.Name = "trcBinLevel"
        Me.trcBinLevel.Size = New System.Drawing.Size(208, 45)
        Me.trcBinLevel.TabIndex = 1
        Me.trcBinLevel.TickFrequency = 10
        '
        'txtBinLevel
        '
        Me.txtBinLevel.Location = New System.Drawing.Point(12, 27)
        Me.txtBinLevel.Name = "txtBinLevel"
        Me.txtBinLevel.ReadOnly = True
        Me.txtBinLevel.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtBinLevel.Size = New System.Drawing.Size(42, 19)
        Me.txtBinLevel.TabIndex = 0
        '
        'cmbImageType
        '
        Me.cmbImageType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbImageType.FormattingEnabled = True
        Me.cmbImageType.Location = New System.Drawing.Point(99, 296)
        Me.cmbImageType.Name = "cmbImageType"
        Me.cmbImageType.Size = New System.Drawing.Size(203, 20)
        Me.cmbImageType.TabIndex = 52
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(8, 299)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(82, 12)
        Me.Label9.TabIndex = 51
        Me.Label9.Text = "HW２値化モード"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.trcExposure)
        Me.GroupBox2.Controls.Add(Me.txtExposure)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 214)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(296, 73)
        Me.GroupBox2.TabIndex = 50
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "露光時間（トリガモードのみ有効）"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(56, 30)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(20, 12)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "ms"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(255, 15)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(23, 12)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "250"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(78, 15)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(11, 12)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "1"
        '
        'trcExposure
        '
        Me.trcExposure.Location = New System.Drawing.Point(70, 27)
        Me.trcExposure.Maximum = 250
        Me.trcExposure.Minimum = 1
        Me.trcExposure.Name = "trcExposure"
        Me.trcExposure.Size = New System.Drawing.Size(208, 45)
        Me.trcExposure.TabIndex = 1
        Me.trcExposure.TickFrequency = 10
        Me.trcExposure.Value = 1
        '
        'txtExposure
        '
        Me.txtExposure.Location = New System.Drawing.Point(12, 27)
        Me.txtExposure.Name = "txtExposure"
        Me.txtExposure.ReadOnly = True
        Me.txtExposure.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtExposure.Size = New System.Drawing.Size(42, 19)
        Me.txtExposure.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lbVideoOffsetMax)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.lbVideoOffsetMin)
        Me.GroupBox1.Controls.Add(Me.trcOffSet)
        Me.GroupBox1.Controls.Add(Me.txtOffset)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 133)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(296, 73)
        Me.GroupBox1.TabIndex = 49
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "ビデオオフセット"
        '
        'lbVideoOffsetMax
        '
        Me.lbVideoOffsetMax.AutoSize = True
        Me.lbVideoOffsetMax.Location = New System.Drawing.Point(255, 15)
        Me.lbVideoOffsetMax.Name = "lbVideoOffsetMax"
        Me.lbVideoOffsetMax.Size = New System.Drawing.Size(23, 12)
        Me.lbVideoOffsetMax.TabIndex = 4
        Me.lbVideoOffsetMax.Text = "127"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(167, 15)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(11, 12)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "0"
        '
        'lbVideoOffsetMin
        '
        Me.lbVideoOffsetMin.AutoSize = True
        Me.lbVideoOffsetMin.Location = New System.Drawing.Point(71, 15)
        Me.lbVideoOffsetMin.Name = "lbVideoOffsetMin"
        Me.lbVideoOffsetMin.Size = New System.Drawing.Size(29, 12)
        Me.lbVideoOffsetMin.TabIndex = 2
        Me.lbVideoOffsetMin.Text = "-128"
        '
        'trcOffSet
        '
        Me.trcOffSet.Location = New System.Drawing.Point(70, 27)
        Me.trcOffSet.Maximum = 127
        Me.trcOffSet.Minimum = -128
        Me.trcOffSet.Name = "trcOffSet"
        Me.trcOffSet.Size = New System.Drawing.Size(208, 45)
        Me.trcOffSet.TabIndex = 1
        Me.trcOffSet.TickFrequency = 10
        '
        'txtOffset
        '
        Me.txtOffset.Location = New System.Drawing.Point(12, 27)
        Me.txtOffset.Name = "txtOffset"
        Me.txtOffset.ReadOnly = True
        Me.txtOffset.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtOffset.Size = New System.Drawing.Size(42, 19)
        Me.txtOffset.TabIndex = 0
        '
        'chkAScope
        '
        Me.chkAScope.AutoSize = True
        Me.chkAScope.Location = New System.Drawing.Point(11, 537)
        Me.chkAScope.Name = "chkAScope"
        Me.chkAScope.Size = New System.Drawing.Size(63, 16)
        Me.chkAScope.TabIndex = 57
        Me.chkAScope.Text = "AScope"
        Me.chkAScope.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.btnDispFull)
        Me.GroupBox4.Controls.Add(Me.btnDisp1)
        Me.GroupBox4.Controls.Add(Me.btnDispPlus)
        Me.GroupBox4.Controls.Add(Me.btnDispMinus)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 476)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(296, 55)
        Me.GroupBox4.TabIndex = 56
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "表示サイズ"
        '
        'btnDispFull
        '
        Me.btnDispFull.Location = New System.Drawing.Point(223, 18)
        Me.btnDispFull.Name = "btnDispFull"
        Me.btnDispFull.Size = New System.Drawing.Size(67, 31)
        Me.btnDispFull.TabIndex = 3
        Me.btnDispFull.Text = "Full"
        Me.btnDispFull.UseVisualStyleBackColor = True
        '
        'btnDisp1
        '
        Me.btnDisp1.Location = New System.Drawing.Point(159, 18)
        Me.btnDisp1.Name = "btnDisp1"
        Me.btnDisp1.Size = New System.Drawing.Size(62, 31)
        Me.btnDisp1.TabIndex = 2
        Me.btnDisp1.Text = "x1"
        Me.btnDisp1.UseVisualStyleBackColor = True
        '
        'btnDispPlus
        '
        Me.btnDispPlus.Location = New System.Drawing.Point(70, 18)
        Me.btnDispPlus.Name = "btnDispPlus"
        Me.btnDispPlus.Size = New System.Drawing.Size(58, 31)
        Me.btnDispPlus.TabIndex = 1
        Me.btnDispPlus.Text = "+"
        Me.btnDispPlus.UseVisualStyleBackColor = True
        '
        'btnDispMinus
        '
        Me.btnDispMinus.Location = New System.Drawing.Point(13, 18)
        Me.btnDispMinus.Name = "btnDispMinus"
        Me.btnDispMinus.Size = New System.Drawing.Size(54, 31)
        Me.btnDispMinus.TabIndex = 0
        Me.btnDispMinus.Text = "-"
        Me.btnDispMinus.UseVisualStyleBackColor = True
        '
        'AxFvxDisplayEx1
        '
        Me.AxFvxDisplayEx1.Enabled = True
        Me.AxFvxDisplayEx1.Location = New System.Drawing.Point(323, 12)
        Me.AxFvxDisplayEx1.Name = "AxFvxDisplayEx1"
        Me.AxFvxDisplayEx1.OcxState = CType(resources.GetObject("AxFvxDisplayEx1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxFvxDisplayEx1.Size = New System.Drawing.Size(256, 244)
        Me.AxFvxDisplayEx1.TabIndex = 58
        '
        'AxFvxDisplayEx2
        '
        Me.AxFvxDisplayEx2.Enabled = True
        Me.AxFvxDisplayEx2.Location = New System.Drawing.Point(585, 12)
        Me.AxFvxDisplayEx2.Name = "AxFvxDisplayEx2"
        Me.AxFvxDisplayEx2.OcxState = CType(resources.GetObject("AxFvxDisplayEx2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxFvxDisplayEx2.Size = New System.Drawing.Size(255, 244)
        Me.AxFvxDisplayEx2.TabIndex = 59
        '
        'AxFvxDisplayEx3
        '
        Me.AxFvxDisplayEx3.Enabled = True
        Me.AxFvxDisplayEx3.Location = New System.Drawing.Point(323, 272)
        Me.AxFvxDisplayEx3.Name = "AxFvxDisplayEx3"
        Me.AxFvxDisplayEx3.OcxState = CType(resources.GetObject("AxFvxDisplayEx3.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxFvxDisplayEx3.Size = New System.Drawing.Size(256, 244)
        Me.AxFvxDisplayEx3.TabIndex = 60
        '
        'AxFvxDisplayEx4
        '
        Me.AxFvxDisplayEx4.Enabled = True
        Me.AxFvxDisplayEx4.Location = New System.Drawing.Point(585, 272)
        Me.AxFvxDisplayEx4.Name = "AxFvxDisplayEx4"
        Me.AxFvxDisplayEx4.OcxState = CType(resources.GetObject("AxFvxDisplayEx4.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxFvxDisplayEx4.Size = New System.Drawing.Size(255, 244)
        Me.AxFvxDisplayEx4.TabIndex = 61
        '
        'AxFvxFileAccess1
        '
        Me.AxFvxFileAccess1.Enabled = True
        Me.AxFvxFileAccess1.Location = New System.Drawing.Point(6, 408)
        Me.AxFvxFileAccess1.Name = "AxFvxFileAccess1"
        Me.AxFvxFileAccess1.OcxState = CType(resources.GetObject("AxFvxFileAccess1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxFvxFileAccess1.Size = New System.Drawing.Size(32, 32)
        Me.AxFvxFileAccess1.TabIndex = 62
        '
        'AxFvxImage1
        '
        Me.AxFvxImage1.Enabled = True
        Me.AxFvxImage1.Location = New System.Drawing.Point(33, 408)
        Me.AxFvxImage1.Name = "AxFvxImage1"
        Me.AxFvxImage1.OcxState = CType(resources.GetObject("AxFvxImage1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxFvxImage1.Size = New System.Drawing.Size(32, 32)
        Me.AxFvxImage1.TabIndex = 63
        '
        'AxFvxVideo1
        '
        Me.AxFvxVideo1.Enabled = True
        Me.AxFvxVideo1.Location = New System.Drawing.Point(65, 407)
        Me.AxFvxVideo1.Name = "AxFvxVideo1"
        Me.AxFvxVideo1.OcxState = CType(resources.GetObject("AxFvxVideo1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxFvxVideo1.Size = New System.Drawing.Size(32, 32)
        Me.AxFvxVideo1.TabIndex = 64
        '
        'AxFvxPerformanceCounter1
        '
        Me.AxFvxPerformanceCounter1.Enabled = True
        Me.AxFvxPerformanceCounter1.Location = New System.Drawing.Point(95, 407)
        Me.AxFvxPerformanceCounter1.Name = "AxFvxPerformanceCounter1"
        Me.AxFvxPerformanceCounter1.OcxState = CType(resources.GetObject("AxFvxPerformanceCounter1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxFvxPerformanceCounter1.Size = New System.Drawing.Size(32, 32)
        Me.AxFvxPerformanceCounter1.TabIndex = 65
        '
        'Timer1
        '
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(870, 566)
        Me.Controls.Add(Me.AxFvxPerformanceCounter1)
        Me.Controls.Add(Me.AxFvxVideo1)
        Me.Controls.Add(Me.AxFvxImage1)
        Me.Controls.Add(Me.AxFvxFileAccess1)
        Me.Controls.Add(Me.AxFvxDisplayEx4)
        Me.Controls.Add(Me.AxFvxDisplayEx3)
        Me.Controls.Add(Me.AxFvxDisplayEx2)
        Me.Controls.Add(Me.AxFvxDisplayEx1)
        Me.Controls.Add(Me.chkAScope)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.btnSaveImage)
        Me.Controls.Add(Me.btnResetVideoConfFile)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.cmbImageType)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmbTrigger)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbChannel)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtGrabTime)
        Me.Controls.Add(Me.btnFreerun)
        Me.Controls.Add(Me.btnGrab)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FVXSample - ビデオ同時取込"
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.trcBinLevel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.trcExposure, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.trcOffSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.AxFvxDisplayEx1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxFvxDisplayEx2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxFvxDisplayEx3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxFvxDisplayEx4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxFvxFileAccess1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxFvxImage1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxFvxVideo1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxFvxPerformanceCounter1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmbTrigger As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbChannel As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtGrabTime As System.Windows.Forms.TextBox
    Friend WithEvents btnFreerun As System.Windows.Forms.Button
    Friend WithEvents btnGrab As System.Windows.Forms.Button
    Friend WithEvents btnSaveImage As System.Windows.Forms.Button
    Friend WithEvents btnResetVideoConfFile As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents trcBinLevel As System.Windows.Forms.TrackBar
    Friend WithEvents txtBinLevel As System.Windows.Forms.TextBox
    Friend WithEvents cmbImageType As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents trcExposure As System.Windows.Forms.TrackBar
    Friend WithEvents txtExposure As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lbVideoOffsetMax As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lbVideoOffsetMin As System.Windows.Forms.Label
    Friend WithEvents trcOffSet As System.Windows.Forms.TrackBar
    Friend WithEvents txtOffset As System.Windows.Forms.TextBox
    Friend WithEvents chkAScope As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents btnDispFull As System.Windows.Forms.Button
    Friend WithEvents btnDisp1 As System.Windows.Forms.Button
    Friend WithEvents btnDispPlus As System.Windows.Forms.Button
    Friend WithEvents btnDispMinus As System.Windows.Forms.Button
    Friend WithEvents AxFvxDisplayEx1 As AxFVXCOMDISPLAYEXLib.AxFvxDisplayEx
    Friend WithEvents AxFvxDisplayEx2 As AxFVXCOMDISPLAYEXLib.AxFvxDisplayEx
    Friend WithEvents AxFvxDisplayEx3 As AxFVXCOMDISPLAYEXLib.AxFvxDisplayEx
    Friend WithEvents AxFvxDisplayEx4 As AxFVXCOMDISPLAYEXLib.AxFvxDisplayEx
    Friend WithEvents AxFvxFileAccess1 As AxFVXCOMFILEACCESSLib.AxFvxFileAccess
    Friend WithEvents AxFvxImage1 As AxFVXCOMIMAGELib.AxFvxImage
    Friend WithEvents AxFvxVideo1 As AxFVXCOMVIDEOLib.AxFvxVideo
    Friend WithEvents AxFvxPerformanceCounter1 As AxFVXCOMPERFORMANCECOUNTERLib.AxFvxPerformanceCounter
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
