''' <summary>
''' Drives a four-channel capture device through ActiveX video, image, display, file and timing
''' controls, and shows the four image planes of each grab in a 2×2 grid of displays. At start-up a
''' licence dialog runs, then setVideoConfFile opens the device from a chosen configuration file,
''' forces four-plane grabbing and runs a first grab. Only after that grab succeeds does it enable
''' grabbing, freerun and the parameter controls. Single grabs from btnGrab and repeated grabs from
''' Timer1 fill AxFvxImage1, whose CurrentNo is stepped through 0 to 3 to draw or save each plane.
''' The combo and trackbar handlers check m_blnVideoOpened, and the offset, exposure and binarize
''' ones also check their capability flag, so events raised before the device is ready send nothing.
''' Device errors are caught, read with GetErrReport and turned into Japanese messages by
''' GetFvxVideoErrMsg.
''' </summary>
Public Class frmMain
    Dim m_blnVideoOpened As Boolean 'ビデオオープン完了フラグ
    Dim m_strVideoConfFilePath As String  'ビデオファイルのパス
    ''' <summary>
    ''' Lets the binarize-mode combo and the threshold trackbar reach the device; setVideoConfFile
    ''' clears it before OpenDevice and sets it only after the first grab succeeds and the combos
    ''' are filled.
    ''' </summary>
    Dim m_blnCanHWBinarize As Boolean
    ''' <summary>
    ''' The same gating for the offset and exposure trackbars: cleared before each open, set only
    ''' once a grab has succeeded, and checked together with m_blnVideoOpened in their Scroll
    ''' handlers.
    ''' </summary>
    Dim m_bCanOffSet, m_bCanExposure As Boolean

    ''' <summary>
    ''' Toggled by btnFreerun_Click, and forced back to False when the device is reconfigured or a
    ''' timed grab fails, so it tracks whether Timer1 is meant to be running.
    ''' </summary>
    Dim m_bInFreerun As Boolean       '一定時間取込フラグ

    Private Sub frmMain_FormClosing( _
    ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) _
    Handles Me.FormClosing
        ' The timer is stopped before the device is closed, so a pending tick cannot start a grab
        ' on a closed device.
        Timer1.Stop()

        ' Only a device that setVideoConfFile actually opened is closed; if no configuration file
        ' was ever chosen there is nothing to release.
        If m_blnVideoOpened = True Then
            'ビデオCLOSE
            AxFvxVideo1.CloseDevice()
        End If

    End Sub

    '============================================================
    '起動時処理
    '============================================================
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '動作前定義

        'GRAB ボタン無効
        m_blnVideoOpened = False

        ' Grab and Freerun stay disabled until setVideoConfFile has opened the device and a first
        ' grab has succeeded; a cancelled or failed open leaves them off. Any licence dialog
        ' result other than Yes ends the process with End before the device is touched.
        btnGrab.Enabled = False
        btnFreerun.Enabled = False

        'ライセンス認証
        If My.Forms.frmLicence.ShowDialog() <> Windows.Forms.DialogResult.Yes Then
            End
        End If

        'VIDEO初期化
        Call setVideoConfFile()

    End Sub

    '============================================================
    ' 表示サイズ調整
    '============================================================
    Private Sub frmMain_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Lays the four displays out as a 2×2 grid that follows the form size: each display gets
        ' half of the space to the right of and below display 1's corner, less a margin.
        Dim s As Size = New Size
        Dim p As Point = New Point

        ' Width example: a form 1000 wide with display 1 at Left 10 gives (1000 - 10 - 25) / 2 =
        ' 482.5, and assigning that to the Integer Width rounds to even, giving 482. Height works
        ' the same way with a 50 px margin.
        s.Width = (Me.Width - AxFvxDisplayEx1.Left - 25) / 2
        s.Height = (Me.Height - AxFvxDisplayEx1.Top - 50) / 2

        ' All four displays share one size, which the position arithmetic below relies on.
        AxFvxDisplayEx1.Size = s
        AxFvxDisplayEx2.Size = s
        AxFvxDisplayEx3.Size = s
        AxFvxDisplayEx4.Size = s

        ' Display 2 sits to the right of display 1 with a 15 px gap, on the same top edge.
        p.X = AxFvxDisplayEx1.Location.X + AxFvxDisplayEx1.Size.Width + 15
        p.Y = AxFvxDisplayEx1.Location.Y
        AxFvxDisplayEx2.Location = p

        ' Display 3 goes under display 1 and is left-aligned with it.
        p.X = AxFvxDisplayEx1.Location.X
        ' Row 2 starts 20 px below display 1.
        p.Y = AxFvxDisplayEx1.Location.Y + AxFvxDisplayEx1.Size.Height + 20
        AxFvxDisplayEx3.Location = p

        ' Display 4 takes its column from display 2 and its row from display 3, which closes the
        ' grid.
        p.X = AxFvxDisplayEx2.Location.X
        p.Y = AxFvxDisplayEx3.Location.Y
        AxFvxDisplayEx4.Location = p

    End Sub

    '============================================================
    'AScopeチェック
    '============================================================
    Private Sub chkAScope_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAScope.CheckedChanged
        ' One checkbox sets AScopeMode on all four displays at once, 1 when checked and 0 when
        ' cleared, so the views never differ in this mode.
        If chkAScope.Checked Then
            AxFvxDisplayEx1.AScopeMode = 1
            AxFvxDisplayEx2.AScopeMode = 1
            AxFvxDisplayEx3.AScopeMode = 1
            AxFvxDisplayEx4.AScopeMode = 1

        Else
            AxFvxDisplayEx1.AScopeMode = 0
            AxFvxDisplayEx2.AScopeMode = 0
            AxFvxDisplayEx3.AScopeMode = 0
            AxFvxDisplayEx4.AScopeMode = 0

        End If
    End Sub

    '============================================================
    ' 表示サイズ -
    '============================================================
    Private Sub btnDispMinus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDispMinus.Click
        ' Display 1 holds the shared zoom: it is stepped down by 0.5 and copied to the other
        ' three, so all views keep the same magnification.
        AxFvxDisplayEx1.Magnification = AxFvxDisplayEx1.Magnification - 0.5
        AxFvxDisplayEx2.Magnification = AxFvxDisplayEx1.Magnification
        AxFvxDisplayEx3.Magnification = AxFvxDisplayEx1.Magnification
        AxFvxDisplayEx4.Magnification = AxFvxDisplayEx1.Magnification
        ' Minus turns off at 0.5 or below, so from 1.0 one click gives 0.5 and stops; a fit value
        ' such as 0.75 steps to 0.25 and stops, and zoom cannot reach zero through this button.
        If AxFvxDisplayEx1.Magnification <= 0.5 Then
            btnDispMinus.Enabled = False
        Else
            btnDispMinus.Enabled = True
        End If
        ' A step down always leaves room to zoom in again, so Plus is re-enabled.
        btnDispPlus.Enabled = True
    End Sub

    '============================================================
    ' 表示サイズ +
    '============================================================
    Private Sub btnDispPlus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDispPlus.Click
        ' Uses the same shared-zoom scheme as btnDispMinus_Click, stepping up by 0.5.
        AxFvxDisplayEx1.Magnification = AxFvxDisplayEx1.Magnification + 0.5
        AxFvxDisplayEx2.Magnification = AxFvxDisplayEx1.Magnification
        AxFvxDisplayEx3.Magnification = AxFvxDisplayEx1.Magnification
        AxFvxDisplayEx4.Magnification = AxFvxDisplayEx1.Magnification
        ' Plus turns off only once the zoom exceeds 10: 9.5 steps to 10.0 with Plus still on,
        ' while 10.0 steps to 10.5 and Plus turns off.
        If AxFvxDisplayEx1.Magnification > 10 Then
            btnDispPlus.Enabled = False
        Else
            btnDispPlus.Enabled = True
        End If
        btnDispMinus.Enabled = True
    End Sub

    '============================================================
    ' 表示サイズ １倍
    '============================================================
    Private Sub btnDisp1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDisp1.Click
        ' Resets all four displays to 1:1 zoom; 1 lies inside both button limits, so both buttons
        ' are enabled.
        AxFvxDisplayEx1.Magnification = 1
        AxFvxDisplayEx2.Magnification = 1
        AxFvxDisplayEx3.Magnification = 1
        AxFvxDisplayEx4.Magnification = 1
        btnDispPlus.Enabled = True
        btnDispMinus.Enabled = True
    End Sub

    '============================================================
    ' 表示サイズ fit
    '============================================================
    Private Sub btnDispFull_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDispFull.Click
        ' Both ratios are Doubles, so fractional zooms such as 0.625 are kept.
        Dim dHeight As Double
        Dim dWidth As Double

        ' These are ratios of display 1's size to the image size, and the smaller one is used so
        ' the whole image fits both ways. Example: a 400×300 display and a 640×240 image give
        ' 0.625 and 1.25, so 0.625 is applied.
        dWidth = AxFvxDisplayEx1.Width / AxFvxImage1.ImageWidth
        dHeight = AxFvxDisplayEx1.Height / AxFvxImage1.ImageHeight

        ' On a tie, such as a 400×300 display with a 640×480 image where both ratios are 0.625,
        ' the Else branch applies the height ratio, which is the same value.
        If dWidth < dHeight Then
            AxFvxDisplayEx1.Magnification = dWidth
            AxFvxDisplayEx2.Magnification = dWidth
            AxFvxDisplayEx3.Magnification = dWidth
            AxFvxDisplayEx4.Magnification = dWidth
        Else
            AxFvxDisplayEx1.Magnification = dHeight
            AxFvxDisplayEx2.Magnification = dHeight
            AxFvxDisplayEx3.Magnification = dHeight
            AxFvxDisplayEx4.Magnification = dHeight
        End If
        ' Plus is re-enabled, since the new zoom may lie anywhere. Minus follows the rule of
        ' btnDispMinus_Click, so a fit of 0.5 or below cannot be stepped down to zero or less.
        btnDispPlus.Enabled = True
        btnDispMinus.Enabled = AxFvxDisplayEx1.Magnification > 0.5
    End Sub

    '============================================================
    'ファイル保存
    '============================================================
    Private Sub btnSaveImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveImage.Click
        ' Receives the error code from AxFvxFileAccess1.GetErrReport if any of the four saves
        ' fails.
        Dim intErr As Integer
        'フォルダ選択
        SaveFileDialog1.InitialDirectory = Application.StartupPath
        ' Only .bmp output is offered, and the chosen name serves as the base for four files, one
        ' per image plane.
        SaveFileDialog1.Filter = "bitmap file(*.bmp)|*.bmp"
        SaveFileDialog1.DefaultExt = "*.bmp"

        ' Cancel in the dialog, or an empty name, saves nothing.
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK AndAlso SaveFileDialog1.FileName.Length > 0 Then
            Try
                ' Each plane is selected with CurrentNo and saved under the chosen name with _0 to
                ' _3 inserted before the extension; for example a.bmp yields a_0.bmp, a_1.bmp,
                ' a_2.bmp and a_3.bmp in the same folder.
                AxFvxImage1.CurrentNo = 0
                AxFvxFileAccess1.FilePath = _
                        SaveFileDialog1.FileName.Replace(".bmp", "_0.bmp")
                AxFvxFileAccess1.SaveBitmap(AxFvxImage1.GetOcx)

                AxFvxImage1.CurrentNo = 1
                AxFvxFileAccess1.FilePath = _
                        SaveFileDialog1.FileName.Replace(".bmp", "_1.bmp")
                AxFvxFileAccess1.SaveBitmap(AxFvxImage1.GetOcx)

                AxFvxImage1.CurrentNo = 2
                AxFvxFileAccess1.FilePath = _
                        SaveFileDialog1.FileName.Replace(".bmp", "_2.bmp")
                AxFvxFileAccess1.SaveBitmap(AxFvxImage1.GetOcx)

                AxFvxImage1.CurrentNo = 3
                AxFvxFileAccess1.FilePath = _
                        SaveFileDialog1.FileName.Replace(".bmp", "_3.bmp")
                AxFvxFileAccess1.SaveBitmap(AxFvxImage1.GetOcx)

            Catch
                ' A failure stops the sequence, so planes after the failing one are not written.
                ' The code shown comes from the file-access control and is displayed raw, not
                ' through GetFvxVideoErrMsg.
                AxFvxFileAccess1.GetErrReport(intErr)
                MsgBox("保存に失敗しました。(ErrCode=" & intErr.ToString & ")", MsgBoxStyle.Exclamation, "保存失敗")
            End Try

        End If

    End Sub

    '============================================================
    'ビデオ初期化
    '============================================================
    Private Sub btnResetVideoConfFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetVideoConfFile.Click
        ' Freerun is stopped first, so Timer1 cannot grab while setVideoConfFile closes and
        ' reopens the device; the Grab button and the Freerun label are put back to their idle
        ' state.
        If m_bInFreerun = True Then
            'タイマー停止
            Timer1.Stop()
            Timer1.Enabled = False
            btnGrab.Enabled = True
            btnFreerun.Text = "Freerun"

            m_bInFreerun = False
        End If

        ' Re-runs the same open sequence used at start-up, with a fresh choice of configuration
        ' file.
        Call setVideoConfFile()
    End Sub

    ''' <summary>
    ''' Asks for a video configuration file, reopens the device with it and rebuilds the parameter
    ''' controls from what the device reports. Order matters: clear the flags, open, fix four-plane
    ''' grab mode, size the image, run a test grab, then fill the combos and trackbars and raise the
    ''' flags. The Finally redraws all four displays whatever the outcome.
    ''' </summary>
    Private Sub setVideoConfFile()
        Dim frmSelectFile As New frmSelectVideoConfFile

        'ビデオ設定ファイル選択
        m_strVideoConfFilePath = ""
        ' Cancel leaves m_strVideoConfFilePath empty; a device opened earlier stays open, with its
        ' flags and controls unchanged.
        If frmSelectFile.ShowDialog() = Windows.Forms.DialogResult.OK Then
            m_strVideoConfFilePath = frmSelectFile.strVideoConfFilePath
        End If

        Try
            Dim intGrabMode As Integer
            Dim intChannelNum As Integer
            Dim intVideoOffset As Integer
            Dim intExposure As Integer
            Dim intBinaryLev As Integer

            ' Exit Try jumps straight to the Finally, so even a cancelled selection recreates and
            ' redraws the four displays from the current image.
            If m_strVideoConfFilePath.Length = 0 Then
                Exit Try
            End If

            'ビデオオープン
            AxFvxVideo1.VideoConfFile = m_strVideoConfFilePath
            ' The device is closed before it is opened again with the new file.
            If m_blnVideoOpened = True Then
                'ビデオCLOSE
                AxFvxVideo1.CloseDevice()
            End If

            ' All flags and controls are turned off before OpenDevice. If opening or the first
            ' grab fails, the Catch leaves everything disabled.
            m_blnVideoOpened = False
            btnGrab.Enabled = False
            btnFreerun.Enabled = False

            m_bCanOffSet = False
            txtOffset.Enabled = False
            trcOffSet.Enabled = False
            m_bCanExposure = False
            txtExposure.Enabled = False
            trcExposure.Enabled = False
            m_blnCanHWBinarize = False
            cmbImageType.Enabled = False
            txtBinLevel.Enabled = False
            trcBinLevel.Enabled = False

            AxFvxVideo1.VideoConfFile = m_strVideoConfFilePath
            AxFvxVideo1.OpenDevice()
            ' The flag is set as soon as the device is open, so a failure below still closes it on
            ' exit or before the next open. It is also set before the combos are filled: assigning
            ' SelectedIndex = 0 below raises SelectedIndexChanged, which then sends channel 0 and
            ' trigger mode 0 to the device.
            m_blnVideoOpened = True
            ' Waits 350 ms after OpenDevice before the first mode and size calls.
            System.Threading.Thread.Sleep(350)
            'ライブカメラモードチェック
            AxFvxImage1.ImageNum = 4
            ' Grab mode 4 is requested only when the device reports another mode. This matches
            ' ImageNum = 4 set just above: four planes per grab, shown on the four displays and
            ' saved as four files.
            AxFvxVideo1.GetSimGrab(intGrabMode)
            If intGrabMode <> 4 Then
                '4チャンネルカメラ 
                AxFvxVideo1.SetSimGrab(4)
            End If

            ' The image object is sized for the device output only after the grab mode is fixed,
            ' and before GrabSync fills it.
            AxFvxVideo1.ChangeImageSize(AxFvxImage1.GetOcx)

            ' This first synchronous grab acts as a check: if it throws, the Catch runs and Grab,
            ' Freerun and every parameter control stay disabled.
            AxFvxVideo1.GrabSync(AxFvxImage1.GetOcx)

            btnGrab.Enabled = True
            btnFreerun.Enabled = True

            'チャンネル
            AxFvxVideo1.GetCaptureNum(intChannelNum)
            ' Clearing drops the entries left from any earlier open.
            cmbChannel.Items.Clear()
            ' Each entry names a block of four channel numbers. Example: 4 reported channels give
            ' the loop bound 4 * 2 / 4 - 1 = 1, so the entries are CH0-3 and CH4-7.
            For intIndex As Integer = 0 To (intChannelNum * 2 / 4) - 1
                cmbChannel.Items.Add( _
                                    "CH" & (intIndex * 4).ToString("0") _
                                    & "-" & ((intIndex * 4) + 3).ToString("0"))
            Next intIndex
            ' cmbChannel_SelectedIndexChanged sends SelectedIndex * 2 to SetChannel, so index 1
            ' becomes channel 2. With zero reported channels the list stays empty, and this
            ' assignment throws ArgumentOutOfRangeException, which lands in the Catch.
            cmbChannel.SelectedIndex = 0

            'トリガ
            cmbTrigger.Items.Clear()
            ' The entry order is the value sent to SetTrigger: 0 for normal, 1 for the internal
            ' software trigger and 2 for the external trigger.
            cmbTrigger.Items.Add("ノーマル")
            cmbTrigger.Items.Add("内部トリガ(SW)")
            cmbTrigger.Items.Add("外部トリガ(Ext)")
            cmbTrigger.SelectedIndex = 0

            'HW２値化設定
            cmbImageType.Items.Clear()
            cmbImageType.Items.Add("無し")
            cmbImageType.Items.Add("1画素1bitで2値化")
            cmbImageType.Items.Add("1画素8bitで2値化(0/255)")
            cmbImageType.Items.Add("1画素8bitで閾値以上を255に")
            ' The entry order is the mode passed to SetBinarizeMode. m_blnCanHWBinarize is still
            ' False here, so the change event raised by this assignment sends nothing to the
            ' device.
            cmbImageType.SelectedIndex = 0

            ' The capability flags are raised only now, after the combos are filled, so each If
            ' below runs. Each one loads the device's current value into its trackbar and text box
            ' before enabling them.
            m_bCanOffSet = True
            m_bCanExposure = True
            m_blnCanHWBinarize = True

            If m_bCanOffSet = True Then
                ' A device value outside trcOffSet's Minimum–Maximum range makes the Value
                ' assignment throw ArgumentOutOfRangeException, and the Catch then leaves the
                ' offset, exposure and binarize controls disabled.
                AxFvxVideo1.GetVideoOffset(intVideoOffset)
                trcOffSet.Value = intVideoOffset
                txtOffset.Text = intVideoOffset
                txtOffset.Enabled = True
                trcOffSet.Enabled = True
            End If
            If m_bCanExposure = True Then
                AxFvxVideo1.GetExposureTime(intExposure)
                ' Exposure is shown and edited in units of 1000 device units, and
                ' trcExposure_Scroll multiplies back. Example: 20000 from the device shows as 20,
                ' and moving the bar to 25 sends 25000.
                trcExposure.Value = intExposure / 1000
                txtExposure.Text = intExposure / 1000
                txtExposure.Enabled = True
                trcExposure.Enabled = True
            End If
            If m_blnCanHWBinarize = True Then
                cmbImageType.Enabled = True
                ' The threshold read from the device seeds the trackbar, whose value
                ' trcBinLevel_Scroll later sends back unchanged.
                AxFvxVideo1.GetBinarizeThreshold(intBinaryLev)
                trcBinLevel.Value = intBinaryLev
                txtBinLevel.Text = intBinaryLev
                txtBinLevel.Enabled = True
                trcBinLevel.Enabled = True
            End If

        Catch
            ' GetErrReport fills intErr with the video control's last error code, and
            ' GetFvxVideoErrMsg turns it into the message shown.
            Dim intErr As Integer
            AxFvxVideo1.GetErrReport(intErr)
            MsgBox(GetFvxVideoErrMsg(intErr), MsgBoxStyle.Exclamation, "エラー")
        Finally
            '表示初期化
            AxFvxImage1.CurrentNo = 0
            ' Each display is recreated and redrawn with its own plane, display n with plane n-1,
            ' after success, failure or cancel alike.
            AxFvxDisplayEx1.CreateDisplay()
            AxFvxDisplayEx1.DrawImage(AxFvxImage1.GetOcx)
            AxFvxImage1.CurrentNo = 1
            AxFvxDisplayEx2.CreateDisplay()
            AxFvxDisplayEx2.DrawImage(AxFvxImage1.GetOcx)
            AxFvxImage1.CurrentNo = 2
            AxFvxDisplayEx3.CreateDisplay()
            AxFvxDisplayEx3.DrawImage(AxFvxImage1.GetOcx)
            AxFvxImage1.CurrentNo = 3
            AxFvxDisplayEx4.CreateDisplay()
            AxFvxDisplayEx4.DrawImage(AxFvxImage1.GetOcx)
            ' CurrentNo is left at 0 on exit, as in the grab paths.
            AxFvxImage1.CurrentNo = 0
        End Try

    End Sub

    '=========================================================
    ' エラーコード変換
    '=========================================================
    Private Function GetFvxVideoErrMsg(ByVal intErr As Integer) As String

        ' Matches the code exactly. Several codes share a message (6040 and 6360 both report a
        ' failed grab), and any code not listed falls to Case Else.
        Select Case intErr
            Case 6001        '001	AutoBuffer ･･･	6001	SUI_ERR_NOMEMORY	FVX_VIDEO_ERR_NORMALERROR	予期しないエラーです。	
                GetFvxVideoErrMsg = "予期しないエラーです。"
            Case 6002        '002	NotImplement ･･･	6002		FVX_VIDEO_ERR_NOTIMPLEMENTED	サポートされていません。	
                GetFvxVideoErrMsg = "サポートされていません。"
            Case 6005        '003	InvalidArgument	バイス本体の不具合	6005	SUI_ERR_INVALIDARGUMENT	FVX_VIDEO_ERR_INVALIDARGUMENT	パラメータが不正です。	パラメータが定める値以外の値が指定されています。
                GetFvxVideoErrMsg = "パラメータが不正です。"
            Case 6010        '004	NoMemory	PCにメモリー不足	6010	SUI_ERR_NOMEMORY	FVX_VIDEO_ERR_NOMEMORY	メモリの確保に失敗しました。	メモリーが不足しています。 Windowsのタスクマネージャなどでメモリーの使用量を確詔してみてください。
                GetFvxVideoErrMsg = "メモリの確保に失敗しました。"
            Case 6015        '005	CannotOpenDLL	dllファイルが見つからない、あるいは、バージョンが古い	6018	SUI_ERR_CANNOTOPENDLL	FVX_VIDEO_ERR_CANNOTOPENDLL	DLLファイルがみつかりません。	dllファイルが見つかりません。dllファイルはMVTOOLsAをインストールしたディレクトリにあります。
                GetFvxVideoErrMsg = "DLLファイルがみつかりません。"
            Case 6020        '006	OpenDeviceFail	ドライバがインストールされてない	6020	SUI_ERR_OPENDEVICEFAIL	FVX_VIDEO_ERR_OPENDEVICEFAIL	デバイスのオープンに失敗しました。	接続しているキャプチャボードのドライバがインストールされていません。
                GetFvxVideoErrMsg = "デバイスのオープンに失敗しました。"
            Case 6021        '006	OpenDeviceFail	ドライバがインストールされてない	6020	SUI_ERR_OPENDEVICEFAIL	FVX_VIDEO_ERR_ALREADYDEVICEOPEN	既にオープンされています。	既にオープンされています。
                GetFvxVideoErrMsg = "既にオープンされています。"
            Case 6030        '007	NotOpenDevice	そのデバイスは登録されてない	6021	SUI_ERR_NOTOPENDEVICE	FVX_VIDEO_ERR_NOTOPENDEVICE	キャプチャがオープンされていません。	デバイスがオープンされていません。
                GetFvxVideoErrMsg = "キャプチャがオープンされていません。"
            Case 6031        '008	OverOpenDevice	デバイスはすでにオープンしてあるのに 再度オープンした	6022	SUI_ERR_OVEROPENDEVICE	FVX_VIDEO_ERR_OVEROPENDEVICE	キャプチャボードが足りません。	キャプチャボード容量が不足しています。
                GetFvxVideoErrMsg = "キャプチャボードが足りません。"
            Case 6032        '009	DevcieNoInvalid	デバイス番号・ビデオデバイスファイル名が 不正	6023	SUI_ERR_DEVICENOINVALID	FVX_VIDEO_ERR_DEVICENOINVALID	デバイスIDが不正です。	デバイスIDが不正です。
                GetFvxVideoErrMsg = "デバイスIDが不正です。"
            Case 6037        '010 Grab(A)SyncをCallbackで呼び出しながら	6028	SUI_ERR_GRABASYNCING	FVX_VIDEO_ERR_GRABASYNCING	GrabASync中のため処理が行えません。	Grabの中で同じGrab関数を呼び出していたり、 Grab中に異なるGrab関数を呼び出している可能性があります。Grab関数がGrab中に呼ばれたかをチェックする必要があります。
                GetFvxVideoErrMsg = "GrabASync中のため処理が行えません。"
            Case 6040        '010	GrabFail	size・bit幅など設定が違う	6030	SUI_ERR_GRABFAIL	FVX_VIDEO_ERR_GRABFAIL	画像取り込みに失敗しました。	WOIウィンドウがキャプチャサイズより大きいか、他の要因で取込に失敗した場合です。WOIを使用している場合は設定を確詔してください。WOIの設定後ResetViewを呼ぶことで設定内容がキャプチャに反映されます。なおWOIを２つ以上設定している場合、ResetViewの際に最も外側のエリアに収まるようにキャプチャサイズが設定されます。それ以外の要因としてトリガがある場合にキャプチャの速度よりも速いスピードでトリガをかけていることが考えられます。
                GetFvxVideoErrMsg = "画像取り込みに失敗しました。"
            Case 6041        '011	TimeOut	time outの間にグラべが終らなかった	6031	SUI_ERR_TIMEOUT	FVX_VIDEO_ERR_TIMEOUT	タイムアウトが発生しました。	取込待ちでタイムアウトが発生した場合です。タイムアウト値をSetVideoTimeoutで設定してください。通常、キャプチャ開始時のオフセットがファイルに設定されている数値で大きい場合にタイムアウトが発生する可能性があります。ビデオファイルを再度確認してください。それ以外の要因としてトリガがある場合にキャプチャの速度よりも速いスピードでトリガをかけていることが考えられます。
                GetFvxVideoErrMsg = "タイムアウトが発生しました。"
            Case 6042        '012	IDError	Interlaceカメラを非Interlaceに設定した	6032	SUI_ERR_IDERROR	FVX_VIDEO_ERR_IDERROR	画像データが不正です。	Interlaceカメラを非Interlace設定にした場合です。ビデオコンフィギュレーションファイルを確認してください。
                GetFvxVideoErrMsg = "画像データが不正です。"
            Case 6043        '013	InputError■	ＣＣの設定が悪い	6033	SUI_ERR_ERRORCC	FVX_VIDEO_ERR_ERRORCC	画像入力に失敗しました。	画像入力に失敗しています
                GetFvxVideoErrMsg = "画像入力に失敗しました。"
            Case 6044        '014	StatusError■	カード故障■	6034	SUI_ERR_STATUSERROR	FVX_VIDEO_ERR_STATUSERROR	ステータスチェックに失敗しました。	カードステータスチェックに失敗しています。
                GetFvxVideoErrMsg = "ステータスチェックに失敗しました。"
            Case 6045        '015	NoGrabPath	デバイス初期処理で、キャプチャ指定無し	6035	SUI_ERR_NOGRABPATH	FVX_VIDEO_ERR_NOGRABPATH	設定した画像サイズが一致していないか、WOIウィンドウが１つも設定されていません。	設定した画像数が一致にしていないか、WOIウィンドウが1個も設定されていません。
                GetFvxVideoErrMsg = "設定した画像サイズが一致していないか、WOIウィンドウが１つも設定されていません。"
            Case 6046        '016	ArrayLockFailed	配列のロックに失敗した	6036	SUI_ERR_ARRAYLOCKFAILED	FVX_VIDEO_ERR_ARRAYLOCKFAILED	画像メモリのロックに失敗しました。	画像メモリのロックに失敗しました。
                GetFvxVideoErrMsg = "画像メモリのロックに失敗しました。"
            Case 6047        '017	ArrayLockFailed■	配列のアンロックに失敗した	6037	SUI_ERR_ARRAYLOCKFAILED	FVX_VIDEO_ERR_ARRAYUNLOCKFAILED	画像メモリのアンロックに失敗しました。	画像メモリのアンロックに失敗しました。
                GetFvxVideoErrMsg = "画像メモリのアンロックに失敗しました。"
            Case 6048        '018	NolockHandle	ロックしてないハンドル指定	6038	SUI_ERR_NOLOCKHANDLE	FVX_VIDEO_ERR_NOLOCKHANDLE	ハンドルが不正です。	ハンドルが不正です。
                GetFvxVideoErrMsg = "ハンドルが不正です。"
            Case 6052        '019	SetGrabModeFail	ビデオモードで指定されたが、ビデオボードでない場合	6042	SUI_ERR_SETGRABMODEFAIL	FVX_VIDEO_ERR_SETGRABMODEFAIL	モードの変更に失敗しました。	モードの設定に失敗しています。
                GetFvxVideoErrMsg = "モードの変更に失敗しました。"
            Case 6053        '020	GetGrabMode■	内部処理のエラー	6043	SUI_ERR_GETGRABMODE	FVX_VIDEO_ERR_GETGRABMODE	モードの取得に失敗しました。	モードの取得に失敗しています。
                GetFvxVideoErrMsg = "モードの取得に失敗しました。"
            Case 6054        '021	SetCaptureSizeFail■	サイズ設定に失敗	6044	SUI_ERR_SETCAPTURESIZEFAIL	FVX_VIDEO_ERR_SETCAPTURESIZEFAIL	キャプチャサイズの変更に失敗しました。	キャプチャー画像サイズの変更に失敗しています。
                GetFvxVideoErrMsg = "キャプチャサイズの変更に失敗しました。"
            Case 6055        '022	GetCaptureSizeFail■	サイズ取得に失敗	6045	SUI_ERR_GETCAPTURESIZEFAIL	FVX_VIDEO_ERR_GETCAPTURESIZEFAIL	画像サイズ取得に失敗しました。	画像サイズ取得に失敗しています。
                GetFvxVideoErrMsg = "画像サイズ取得に失敗しました。"
            Case 6056        '023	SetCaptureOffsetFail■	キャプチャオフセットの設定に失敗	6046	SUI_ERR_SETCAPTUREOFFSETFAIL	FVX_VIDEO_ERR_SETCAPTUREOFFSETFAIL	キャプチャオフセット設定に失敗しました。	キャプチャオフセットの設定に失敗しました。
                GetFvxVideoErrMsg = "キャプチャオフセット設定に失敗しました。"
            Case 6058        '024	VideoOffSetFail■	VIDEO OFFSET値が不正	6048	SUI_ERR_VIDEOOFFSETFAIL	FVX_VIDEO_ERR_VIDEOOFFSETFAIL	ビデオオフセットの設定に失敗しました。	PJ_VEDIOOFFSET_VALで設定された値の範囲外であるか、すでに始動している他のスレッドが存在しているカメラに設定していることが考えられます。
                GetFvxVideoErrMsg = "ビデオオフセットの設定に失敗しました。"
            Case 6060        '025	ExposureTimeFail■	露光時間の設定が失敗した	6050	SUI_ERR_EXPOSURETIMEFAIL	FVX_VIDEO_ERR_EXPOSURETIMEFAIL	露光時間の設定に失敗しました。	PJ_EXPOSURE_TIME_VALでの設定値の範囲を超えている可能性があります。
                GetFvxVideoErrMsg = "露光時間の設定に失敗しました。"
            Case 6061        '026	GetExpTimeFail■	露光時間の取得に失敗した	6051	SUI_ERR_GETEXPTIMEFAIL	FVX_VIDEO_ERR_GETEXPTIMEFAIL	露光時間の取得に失敗しました。	カメラからの取得に失敗した可能性があります。デバイスの故障が考えられます。
                GetFvxVideoErrMsg = "露光時間の取得に失敗しました。"
            Case 6062        '027	SetTimeOutFail■	タイムアウトの変更に失敗	6052	SUI_ERR_SETTIMEOUTFAIL	FVX_VIDEO_ERR_SETTIMEOUTFAIL	タイムアウトの変更に失敗しました。	タイムアウト時間に有効な値を設定して下さい。
                GetFvxVideoErrMsg = "タイムアウトの変更に失敗しました。"
            Case 6063        '028	GetTimeOutFail■	タイムアウトの取得に失敗した	6053	SUI_ERR_GETTIMEOUTFAIL	FVX_VIDEO_ERR_GETTIMEOUTFAIL	タイムアウト取得に失敗しました。	内部処理のエラーです。
                GetFvxVideoErrMsg = "タイムアウト取得に失敗しました。"
            Case 6066        '029	BinarizeFail■	初期化を行ってない	6056	SUI_ERR_BINARIZEFAIL	FVX_VIDEO_ERR_BINARIZEFAIL	2値化設定に失敗しました。	GetBinarizeModeで2値化モードを確詔してみてください。
                GetFvxVideoErrMsg = "2値化設定に失敗しました。"
            Case 6074        '030	TriggerSetFail●	BIN設定が失敗した	6048	SUI_ERR_BINSETFAIL	FVX_VIDEO_ERR_TRIGGERSETFAIL	トリガモードの変更に失敗しました。	トリガモードをハードウェアがサポートしていないものに設定している可能性があります。
                GetFvxVideoErrMsg = "トリガモードの変更に失敗しました。"
            Case 6080        '031	ConfFileNotFind■	ビデオコンフィグファイルが見つからない	6046	SUI_ERR_CONFFILENOTFIND	FVX_VIDEO_ERR_CONFFILENOTFIND	ビデオ設定ファイルが見つかりません。	指定されたビデオ設定ファイルが見つかりません。
                GetFvxVideoErrMsg = "ビデオ設定ファイルが見つかりません。"
            Case 6081        '032	ConfFileNotOpen●	ビデオコンフィグファイル名を設定してない	6047	SUI_ERR_CONFFILENOTOPEN	FVX_VIDEO_ERR_CONFFILENOTOPEN	ビデオ設定ファイルパスが設定されていません。	ビデオ設定ファイルが設定されていません。
                GetFvxVideoErrMsg = "ビデオ設定ファイルパスが設定されていません。"
            Case 6085        '033	CameraCommandFileNotFind■	カメラコマンド ファイルが見つからない	6047	SUI_ERR_CAMERACOMMANDFILENOTFIND	FVX_VIDEO_ERR_CAMERACOMMANDFILENOTFIND	カメラコマンドファイルが見つかりません。	カメラコマンドファイルが見つかりません。
                GetFvxVideoErrMsg = "カメラコマンドファイルが見つかりません。"
            Case 6100        '034	SIONotUse■	SIO関数がサポートなのにコールされた	6500	SUI_ERR_SIONOTUSE	FVX_VIDEO_ERR_SIONOTUSE	SIOコマンドが使用できません。	デバイス仕様にてサポートされない機能に対して、SIO関数をコールしようとしている場合です。
                GetFvxVideoErrMsg = "SIOコマンドが使用できません。"
            Case 6101        '035	SIOFileNotFind■	SIOファイルが見つからない	6501	SUI_ERR_SIOFILENOTFIND	FVX_VIDEO_ERR_SIOFILENOTFIND	SIOコマンドが見つかりません。	SIOコマンドファイル定義にSIO名に該当するデータが見つかりません。
                GetFvxVideoErrMsg = "SIOコマンドが見つかりません。"
            Case 6102        '036	SIOTimeOut■	タイムアウト	6502		FVX_VIDEO_ERR_SIOTIMEOUT	SIOタイムアウトが発生しました。カメラが正しく接続されていることを確認してください。	ケーブル未接続、カメラ電源OFFやデバイス仕様に違反時に発生します。
                GetFvxVideoErrMsg = "SIOタイムアウトが発生しました。カメラが正しく接続されていることを確認してください。"
            Case 6150        '003	InvalidArgument	バイス本体の不具合	6150	SUI_ERR_INVALIDARGUMENT	FVX_VIDEO_ERR_SIOPAYLOADBOVER	ローカルバッファ以上のサイズを指定しています。	バッファサイズ以上を指定しています。
                GetFvxVideoErrMsg = "ローカルバッファ以上のサイズを指定しています。"
            Case 6200        '037	NotConnectCamera■	カメラが接続してないか 電源が入ってない	6200	SUI_ERR_NOTCONNECTCAMERA	FVX_VIDEO_ERR_NOTCONNECTCAMERA	カメラが接続されていないか、電源が入っていません。	カメラが接続されていないか、電源が入っていません。
                GetFvxVideoErrMsg = "カメラが接続されていないか、電源が入っていません。"
            Case 6201        '038	InitializeCameraNG■	カメラとのNegotiationが失敗した	6201	SUI_ERR_INITCAMERALNG	FVX_VIDEO_ERR_INITCAMERALNG	カメラの初期化に失敗しました。	カメラの初期化に失敗しました。接続されているカメラを確認してください。
                GetFvxVideoErrMsg = "カメラの初期化に失敗しました。"
            Case 6202        '039	CameraRefreshNG■	カメラとのCamera Check Mismatch	6202	SUI_ERR_REFRESHCAMERALNG	FVX_VIDEO_ERR_CAMERAREFRESHNG	カメラリフレッシュに失敗しました。	カメラリフレッシュに失敗しました。接続されているカメラを確認してください。
                GetFvxVideoErrMsg = "カメラリフレッシュに失敗しました。"
            Case 6203        '040	CameraSaveNG■	カメラとのCamera Check Mismatch	6203	SUI_ERR_SAVECAMERALNG	FVX_VIDEO_ERR_CAMERASAVENG	カメラセーブに失敗しました。	カメラセーブに失敗しました。接続されているカメラを確認してください。
                GetFvxVideoErrMsg = "カメラセーブに失敗しました。"
            Case 6204        '041	CameraLoadNG■	カメラとのCamera Check Mismatch	6204	SUI_ERR_LOADCAMERALNG	FVX_VIDEO_ERR_CAMERALOADNG	カメラロードに失敗しました。	カメラロードに失敗しました。接続されているカメラを確認してください。
                GetFvxVideoErrMsg = "カメラロードに失敗しました。"
            Case 6210        '042	SetBitWidthNG■	カメラとのNegotiationが失敗した	6210	SUI_ERR_SETBITWIDTHNG	FVX_VIDEO_ERR_SETBITWIDTHNG	BitWidth設定に失敗しました。	BitWidth設定に失敗しました。接続されているカメラを確認してください。
                GetFvxVideoErrMsg = "BitWidth設定に失敗しました。"
            Case 6211        '043	GetBitWidthNG■	Bit幅取得に失敗	6211	SUI_ERR_GETBITWIDTHNG	FVX_VIDEO_ERR_GETBITWIDTHNG	Bit幅取得に失敗しました。	Bit幅取得に失敗しました。接続されているカメラを確認してください。
                GetFvxVideoErrMsg = "Bit幅取得に失敗しました。"
            Case 6212        '044	SetCCNG■	CCの設定に失敗	6212	SUI_ERR_SETCCNG	FVX_VIDEO_ERR_SETCCNG	CCの設定に失敗しました。	CC設定に失敗しました。接続されているカメラを確認してください。
                GetFvxVideoErrMsg = "CCの設定に失敗しました。"
            Case 6213        '045	GetCCNG■	CC取得に失敗	6213	SUI_ERR_GETCCNG	FVX_VIDEO_ERR_GETCCNG	CCの取得に失敗しました。	CC取得に失敗しました。接続されているカメラを確認してください。
                GetFvxVideoErrMsg = "CCの取得に失敗しました。"
            Case 6214        '046	SetSIOModeNG■	SIOモード設定に失敗	6214	SUI_ERR_SETSIOMODENG	FVX_VIDEO_ERR_SETSIOMODENG	SIOモード設定に失敗しました。	SIOモード設定に失敗しました。接続されているカメラを確認してください。
                GetFvxVideoErrMsg = "SIOモード設定に失敗しました。"
            Case 6216        '047	SetSIOParamNG■	SIOパラメータ設定に失敗	6216	SUI_ERR_SETSIOPARAMNG	FVX_VIDEO_ERR_SETSIOPARAMNG	SIOパラメータの設定に失敗しました。	SIOパラメータの設定に失敗しました。接続されているカメラを確認してください。
                GetFvxVideoErrMsg = "SIOパラメータの設定に失敗しました。"
            Case 6217        '048	GetSIOParamNG■	SIOパラメータ取得に失敗	6217	SUI_ERR_GETSIOPARAMNG	FVX_VIDEO_ERR_GETSIOPARAMNG	SIOパラメータの取得に失敗しました。	SIOパラメータの取得に失敗しました。接続されているカメラを確認してください。
                GetFvxVideoErrMsg = "SIOパラメータの取得に失敗しました。"
            Case 6218        '049	SetWOIWindowNG■	WOIウィンドウ設定に失敗	6218	SUI_ERR_SETWOIWINDOWNG	FVX_VIDEO_ERR_SETWOIWINDOWNG	WOIウィンドウの設定に失敗しました。	WOIウィンドウの設定に失敗しました。接続されているカメラを確認してください。
                GetFvxVideoErrMsg = "WOIウィンドウの設定に失敗しました。"
            Case 6220        '50	SetWOIEnableNG■	WOI Enable設定に失敗	6220	SUI_ERR_SETWOIENABLENG	FVX_VIDEO_ERR_SETWOIENABLENG	WOI Enableの設定に失敗しました。	WOI Enableの設定に失敗しました。接続されているカメラを確認してください。
                GetFvxVideoErrMsg = "WOI Enableの設定に失敗しました。"
            Case 6222        '52	SetWOIModeNG■	WOIモード設定に失敗	6222	SUI_ERR_SETWOIMODENG	FVX_VIDEO_ERR_SETWOIMODENG	WOIモードの設定に失敗しました。	WOIモードの設定に失敗しました。接続されているカメラを確認してください。
                GetFvxVideoErrMsg = "WOIモードの設定に失敗しました。"
            Case 6221        '51	GetWOIEnableNG■	WOI Modeエラー	6221	SUI_ERR_GETWOIENABLENG	FVX_VIDEO_ERR_GETWOIENABLENG	WOI Enable取得に失敗しました。	WOI Enable取得に失敗しました。接続されているカメラを確認してください。
                GetFvxVideoErrMsg = "WOI Enableの取得に失敗しました。"
            Case 6223        '53	GetWOIModeNG■	WOIモード取得に失敗	6223	SUI_ERR_GETWOIMODENG	FVX_VIDEO_ERR_GETWOIMODENG	WOIモードの取得に失敗しました。 	WOIモードの取得に失敗しました。接続されているカメラを確認してください。
                GetFvxVideoErrMsg = "WOIモードの取得に失敗しました。 "
            Case 6360        '010	GrabFail	size・bit幅など設定が違う	6030	SUI_ERR_GRABFAIL	FVX_VIDEO_ERR_GRABFAIL	画像取り込みに失敗しました。	カメラとのキャプチャが途中で失敗した場合です。接続が正常であれば見逃し処理やBeginGrabがなされていない状況が考えられます。
                GetFvxVideoErrMsg = "画像取り込みに失敗しました。"
            ' Every branch assigns the result, so the function returns a message for any input.
            Case Else
                GetFvxVideoErrMsg = "不明なエラー"
        End Select

    End Function

    '============================================================
    'Grab
    '============================================================
    Private Sub btnGrab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGrab.Click
        ' Stays 0 if GrabSync throws, so a failed grab shows "0.00ms"; a time of 12.3 shows as
        ' "12.30ms".
        Dim dblGrabTime As Double
        Dim intErr As Integer


        Try

            '取込開始
            AxFvxPerformanceCounter1.StartCount()
            ' Only GrabSync lies between StartCount and StopCount, so the shown time covers the
            ' capture alone and not the redraw.
            AxFvxVideo1.GrabSync(AxFvxImage1.GetOcx)
            AxFvxPerformanceCounter1.StopCount(dblGrabTime)

        Catch

            ' A failed grab is reported, but the Finally still redraws whatever the image planes
            ' hold.
            AxFvxVideo1.GetErrReport(intErr)
            MsgBox("取込エラー発生 " & GetFvxVideoErrMsg(intErr), MsgBoxStyle.Information, "エラー")

        Finally

            '表示
            AxFvxImage1.CurrentNo = 0
            AxFvxDisplayEx1.DrawImage(AxFvxImage1.GetOcx)
            AxFvxImage1.CurrentNo = 1
            AxFvxDisplayEx2.DrawImage(AxFvxImage1.GetOcx)
            AxFvxImage1.CurrentNo = 2
            AxFvxDisplayEx3.DrawImage(AxFvxImage1.GetOcx)
            AxFvxImage1.CurrentNo = 3
            AxFvxDisplayEx4.DrawImage(AxFvxImage1.GetOcx)
            AxFvxImage1.CurrentNo = 0

            '取込時間表示
            txtGrabTime.Text = dblGrabTime.ToString("0.00ms")

        End Try

    End Sub

    '=============================================================
    'パラメータ制御
    '============================================================
    Private Sub cmbChannel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbChannel.SelectedIndexChanged
        Dim intErr As Integer
        If m_blnVideoOpened = True Then
            Try
                ' The combo index is doubled to get the channel number: index 0 sends 0 and index
                ' 1 sends 2. The open flag keeps combo changes made before the device is open from
                ' reaching it.
                AxFvxVideo1.SetChannel(cmbChannel.SelectedIndex * 2)
            Catch
                AxFvxVideo1.GetErrReport(intErr)
                MsgBox(GetFvxVideoErrMsg(intErr), MsgBoxStyle.Exclamation, "エラー")
            End Try
        End If
    End Sub

    Private Sub cmbTrigger_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTrigger.SelectedIndexChanged
        Dim intErr As Integer

        Try
            ' Trigger changes go out only to an open device, with the combo index passed as it is.
            If m_blnVideoOpened = True Then
                AxFvxVideo1.SetTrigger(cmbTrigger.SelectedIndex)
            End If
        Catch
            AxFvxVideo1.GetErrReport(intErr)
            MsgBox(GetFvxVideoErrMsg(intErr), MsgBoxStyle.Exclamation, "エラー")
        End Try
    End Sub

    'オフセット
    Private Sub trcOffSet_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcOffSet.Scroll
        Dim intErr As Integer

        Try
            If m_blnVideoOpened = True And m_bCanOffSet = True Then
                ' The text box is updated before SetVideoOffset, so it shows the trackbar value
                ' even if the device rejects it.
                txtOffset.Text = trcOffSet.Value
                AxFvxVideo1.SetVideoOffset(trcOffSet.Value)
            End If
        Catch
            AxFvxVideo1.GetErrReport(intErr)
            MsgBox(GetFvxVideoErrMsg(intErr), MsgBoxStyle.Exclamation, "エラー")
        End Try
    End Sub

    '露光時間
    Private Sub trcExposure_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcExposure.Scroll
        Dim intErr As Integer

        Try
            If m_blnVideoOpened = True And m_bCanExposure = True Then
                txtExposure.Text = trcExposure.Value
                ' Trackbar units are thousands of device exposure units, reversing the division in
                ' setVideoConfFile: 25 is sent as 25000.
                AxFvxVideo1.SetExposureTime(trcExposure.Value * 1000)
            End If
        Catch
            AxFvxVideo1.GetErrReport(intErr)
            MsgBox(GetFvxVideoErrMsg(intErr), MsgBoxStyle.Exclamation, "エラー")
        End Try

    End Sub

    'ハードウェア２値化
    Private Sub cmbImageType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbImageType.SelectedIndexChanged
        Dim intErr As Integer

        Try
            If m_blnVideoOpened = True And m_blnCanHWBinarize = True Then
                ' The combo index is the mode value.
                AxFvxVideo1.SetBinarizeMode(cmbImageType.SelectedIndex)
                ' After a mode change ChangeImageSize runs again, as it does after SetSimGrab, so
                ' the image object is resized before the next grab fills it.
                AxFvxVideo1.ChangeImageSize(AxFvxImage1.GetOcx)
            End If
        Catch
            AxFvxVideo1.GetErrReport(intErr)
            MsgBox(GetFvxVideoErrMsg(intErr), MsgBoxStyle.Exclamation, "エラー")
        End Try
    End Sub

    '=============================================================
    '一定時間取込
    '============================================================
    Private Sub btnFreerun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFreerun.Click
        ' Toggles between running and stopped; m_bInFreerun is flipped after either branch.
        If m_bInFreerun = True Then
            'タイマー停止
            Timer1.Enabled = False
            btnGrab.Enabled = True
            btnFreerun.Text = "Freerun"
        Else
            'タイマー開始
            Timer1.Interval = 100
            ' Ticks every 100 ms. Grab is disabled meanwhile, so manual and timed grabs are not
            ' mixed.
            Timer1.Start()
            btnGrab.Enabled = False
            btnFreerun.Text = "Stop"

        End If
        m_bInFreerun = Not m_bInFreerun

        ' DoEvents lets the new button text and enabled states repaint at once.
        Application.DoEvents()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim dblGrabTime As Double
        Dim intErr As Integer

        ' The timer is stopped for the length of each grab, so ticks cannot queue up behind a slow
        ' GrabSync; the next tick comes one interval after this grab ends.
        Timer1.Stop()

        Try

            ' With no open device nothing is grabbed, but the timer is still re-armed and the
            ' displays are redrawn.
            If m_blnVideoOpened = True Then

                '取込開始
                AxFvxPerformanceCounter1.StartCount()
                AxFvxVideo1.GrabSync(AxFvxImage1.GetOcx)
                AxFvxPerformanceCounter1.StopCount(dblGrabTime)
            End If

            ' Re-arming happens only after a successful grab; an exception skips it, and the Catch
            ' ends freerun instead.
            Timer1.Enabled = True

        Catch

            AxFvxVideo1.GetErrReport(intErr)
            MsgBox("取込エラー発生 " & GetFvxVideoErrMsg(intErr), MsgBoxStyle.Exclamation, "エラー")

            'タイマー停止
            Timer1.Enabled = False
            btnGrab.Enabled = True
            btnFreerun.Text = "Freerun"
            m_bInFreerun = False

        Finally

            '表示
            AxFvxImage1.CurrentNo = 0
            ' This is the same four-plane redraw as in btnGrab_Click, run after every tick whether
            ' or not the grab succeeded.
            AxFvxDisplayEx1.DrawImage(AxFvxImage1.GetOcx)
            AxFvxImage1.CurrentNo = 1
            AxFvxDisplayEx2.DrawImage(AxFvxImage1.GetOcx)
            AxFvxImage1.CurrentNo = 2
            AxFvxDisplayEx3.DrawImage(AxFvxImage1.GetOcx)
            AxFvxImage1.CurrentNo = 3
            AxFvxDisplayEx4.DrawImage(AxFvxImage1.GetOcx)
            AxFvxImage1.CurrentNo = 0

            '取込時間表示
            txtGrabTime.Text = dblGrabTime.ToString("0.00ms")

        End Try
    End Sub

    '2値化レベル
    Private Sub trcBinLevel_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBinLevel.Scroll
        Dim intErr As Integer

        Try
            ' The threshold is sent only when the device is open and setVideoConfFile has enabled
            ' binarization.
            If m_blnVideoOpened = True And m_blnCanHWBinarize = True Then
                txtBinLevel.Text = trcBinLevel.Value
                AxFvxVideo1.SetBinarizeTheshold(trcBinLevel.Value)
            End If
        Catch
            AxFvxVideo1.GetErrReport(intErr)
            MsgBox(GetFvxVideoErrMsg(intErr), MsgBoxStyle.Exclamation, "エラー")
        End Try
    End Sub
End Class
