' Stand-in for the vendor's ActiveX video control and the capture board behind it: there is no
' board and no COM here. OpenDevice reads Width, Height, CaptureNum and SimGrab from the
' configuration file (Key=Value lines) and GrabSync fills the image slots with a test pattern that
' follows the device's settings. A failing call records its code (those that
' frmMain.GetFvxVideoErrMsg knows) for GetErrReport and throws.
Namespace AxFVXCOMVIDEOLib
    Public Class AxFvxVideo
        Inherits FvxStubs.FvxControl

        Public Property VideoConfFile As String = ""

        Private m_blnOpened As Boolean
        Private m_intErr As Integer
        Private m_intWidth, m_intHeight, m_intCaptureNum, m_intSimGrab As Integer
        Private m_intChannel, m_intTrigger, m_intOffset, m_intExposure As Integer
        Private m_intBinMode, m_intThreshold, m_intGrabCount As Integer

        ' エラーコードを記録して例外を投げる
        Private Sub Fail(ByVal intErr As Integer)
            m_intErr = intErr
            Throw New Runtime.InteropServices.COMException("FvxVideo error " & intErr, intErr)
        End Sub

        Private Sub CheckOpened()
            If Not m_blnOpened Then Fail(6030)
        End Sub

        ' オープン済みで範囲内の値だけを返す
        Private Function InRange(ByVal intValue As Integer, ByVal intMin As Integer, ByVal intMax As Integer) As Integer
            CheckOpened()
            If intValue < intMin OrElse intValue > intMax Then Fail(6005)
            Return intValue
        End Function

        Public Sub OpenDevice()
            If String.IsNullOrEmpty(VideoConfFile) Then Fail(6081)
            If Not IO.File.Exists(VideoConfFile) Then Fail(6080)
            Dim dicConf As New Dictionary(Of String, Integer) From {
                {"Width", 640}, {"Height", 480}, {"CaptureNum", 4}, {"SimGrab", 1}}
            For Each strLine As String In IO.File.ReadAllLines(VideoConfFile)
                Dim strItem() As String = strLine.Split("="c)
                If strItem.Length = 2 AndAlso dicConf.ContainsKey(strItem(0).Trim()) Then
                    dicConf(strItem(0).Trim()) = CInt(strItem(1).Trim())
                End If
            Next
            m_intWidth = dicConf("Width")
            m_intHeight = dicConf("Height")
            m_intCaptureNum = dicConf("CaptureNum")
            m_intSimGrab = dicConf("SimGrab")
            m_intOffset = 0
            m_intExposure = 10000
            m_intThreshold = 128
            m_intTrigger = 0
            m_intChannel = 0
            m_intBinMode = 0
            m_intGrabCount = 0
            m_blnOpened = True
        End Sub

        Public Sub CloseDevice()
            CheckOpened()
            m_blnOpened = False
        End Sub

        Public Sub GetErrReport(ByRef intErr As Integer)
            intErr = m_intErr
        End Sub

        Public Sub GetSimGrab(ByRef intSimGrab As Integer)
            CheckOpened()
            intSimGrab = m_intSimGrab
        End Sub

        Public Sub SetSimGrab(ByVal intSimGrab As Integer)
            m_intSimGrab = InRange(intSimGrab, 1, 4)
        End Sub

        Public Sub GetCaptureNum(ByRef intCaptureNum As Integer)
            CheckOpened()
            intCaptureNum = m_intCaptureNum
        End Sub

        Public Sub SetChannel(ByVal intChannel As Integer)
            m_intChannel = InRange(intChannel, 0, m_intCaptureNum - 1)
        End Sub

        Public Sub SetTrigger(ByVal intTrigger As Integer)
            m_intTrigger = InRange(intTrigger, 0, 2)
        End Sub

        Public Sub GetVideoOffset(ByRef intOffset As Integer)
            CheckOpened()
            intOffset = m_intOffset
        End Sub

        Public Sub SetVideoOffset(ByVal intOffset As Integer)
            m_intOffset = InRange(intOffset, -128, 127)
        End Sub

        ' 露光時間 (us)
        Public Sub GetExposureTime(ByRef intExposure As Integer)
            CheckOpened()
            intExposure = m_intExposure
        End Sub

        Public Sub SetExposureTime(ByVal intExposure As Integer)
            m_intExposure = InRange(intExposure, 1, 250000)
        End Sub

        Public Sub SetBinarizeMode(ByVal intMode As Integer)
            m_intBinMode = InRange(intMode, 0, 3)
        End Sub

        Public Sub GetBinarizeThreshold(ByRef intThreshold As Integer)
            CheckOpened()
            intThreshold = m_intThreshold
        End Sub

        Public Sub SetBinarizeTheshold(ByVal intThreshold As Integer)
            m_intThreshold = InRange(intThreshold, 0, 255)
        End Sub

        ' 画像のフォーマット: ２値化モード 1 は 1bit、他は 8bit
        Private ReadOnly Property SlotFormat As PixelFormat
            Get
                If m_intBinMode = 1 Then Return PixelFormat.Format1bppIndexed
                Return PixelFormat.Format8bppIndexed
            End Get
        End Property

        ' 全スロットをデバイスの画像サイズとフォーマットで作り直す
        Public Sub ChangeImageSize(ByVal objImage As Object)
            CheckOpened()
            Dim imgTarget As AxFVXCOMIMAGELib.AxFvxImage = objImage
            For intSlot As Integer = 0 To imgTarget.ImageNum - 1
                Dim bmpSlot As New Bitmap(m_intWidth, m_intHeight, SlotFormat)
                If SlotFormat = PixelFormat.Format8bppIndexed Then
                    Dim palGrey As ColorPalette = bmpSlot.Palette
                    For intLevel As Integer = 0 To 255
                        palGrey.Entries(intLevel) = Color.FromArgb(intLevel, intLevel, intLevel)
                    Next
                    bmpSlot.Palette = palGrey
                End If
                imgTarget.m_bmpSlots(intSlot) = bmpSlot
            Next
        End Sub

        ' スロット 0 から SimGrab-1 に同時取込
        Public Sub GrabSync(ByVal objImage As Object)
            CheckOpened()
            ' 外部トリガの入力はここには無いので、タイムアウトになる
            If m_intTrigger = 2 Then Fail(6041)
            Dim imgTarget As AxFVXCOMIMAGELib.AxFvxImage = objImage
            If imgTarget.ImageNum < m_intSimGrab Then Fail(6045)
            For intSlot As Integer = 0 To m_intSimGrab - 1
                Dim bmpSlot As Bitmap = imgTarget.m_bmpSlots(intSlot)
                If bmpSlot Is Nothing OrElse bmpSlot.Width <> m_intWidth OrElse bmpSlot.Height <> m_intHeight _
                        OrElse bmpSlot.PixelFormat <> SlotFormat Then Fail(6045)
            Next

            m_intGrabCount += 1
            For intSlot As Integer = 0 To m_intSimGrab - 1
                Dim bmpSlot As Bitmap = imgTarget.m_bmpSlots(intSlot)
                Dim bmdSlot As BitmapData = bmpSlot.LockBits(New Rectangle(0, 0, m_intWidth, m_intHeight), _
                                                             ImageLockMode.WriteOnly, SlotFormat)
                Dim bytRow(bmdSlot.Stride - 1) As Byte
                For y As Integer = 0 To m_intHeight - 1
                    Array.Clear(bytRow, 0, bytRow.Length)
                    For x As Integer = 0 To m_intWidth - 1
                        Dim intLevel As Integer = PatternLevel(intSlot, x, y)
                        Select Case m_intBinMode
                            Case 1
                                If intLevel >= m_intThreshold Then bytRow(x \ 8) = bytRow(x \ 8) Or (&H80 >> (x Mod 8))
                            Case 2
                                bytRow(x) = If(intLevel >= m_intThreshold, 255, 0)
                            Case 3
                                bytRow(x) = If(intLevel >= m_intThreshold, 255, intLevel)
                            Case Else
                                bytRow(x) = intLevel
                        End Select
                    Next
                    Runtime.InteropServices.Marshal.Copy(bytRow, 0, IntPtr.Add(bmdSlot.Scan0, y * bmdSlot.Stride), bytRow.Length)
                Next
                bmpSlot.UnlockBits(bmdSlot)
            Next
        End Sub

        ' テストパターン: スロット、チャンネル、取込回数で変わる斜めのグラデーションにオフセットを
        ' 加え、内部トリガでは露光時間 (10000us で 1 倍) に比例させる
        Private Function PatternLevel(ByVal intSlot As Integer, ByVal x As Integer, ByVal y As Integer) As Integer
            Dim dblLevel As Double = ((x + y) \ 2 + 64 * intSlot + 16 * m_intChannel + 8 * m_intGrabCount) Mod 256 + m_intOffset
            If m_intTrigger = 1 Then dblLevel = dblLevel * m_intExposure / 10000
            Return Math.Max(0, Math.Min(255, CInt(dblLevel)))
        End Function
    End Class
End Namespace
