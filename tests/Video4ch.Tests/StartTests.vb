''' <summary>
''' Start: the licence, opening the device from the chosen configuration file, re-selecting it.
''' </summary>
Public Class StartTests
    Inherits FormDriver

    <Theory>
    <InlineData("はい", DialogResult.Yes)>
    <InlineData("いいえ", DialogResult.No)>
    Public Sub LicenceAnswersWithTheButtonPressed(ByVal strButton As String, ByVal drExpected As DialogResult)
        ' The button is found by its text, so this ties はい to Yes and いいえ to No.
        Answer(Sub(frm) frm.Controls.OfType(Of Button)().First(Function(btn) btn.Text = strButton).PerformClick())
        Using frmLicence As New frmLicence
            ' ShowDialog blocks here; the queued answer runs from Application.Idle while the
            ' dialog is open.
            Assert.Equal(drExpected, frmLicence.ShowDialog())
        End Using
    End Sub

    <Fact>
    Public Sub OpeningSampleConfGrabsFourImagesAndFillsTheControls()
        Open(SampleConf)

        Assert.True(m_frm.btnGrab.Enabled)
        Assert.True(m_frm.btnFreerun.Enabled)
        ' Two channel entries, each naming four channels.
        Assert.Equal({"CH0-3", "CH4-7"}, m_frm.cmbChannel.Items.Cast(Of String)())
        Assert.Equal(3, m_frm.cmbTrigger.Items.Count)
        Assert.Equal(4, m_frm.cmbImageType.Items.Count)
        For intSlot As Integer = 0 To 3
            ' ImageWidth and ImageHeight read only the selected slot, so CurrentNo is moved to
            ' check each of the four slots.
            m_frm.AxFvxImage1.CurrentNo = intSlot
            Assert.Equal(640, m_frm.AxFvxImage1.ImageWidth)
            Assert.Equal(480, m_frm.AxFvxImage1.ImageHeight)
        Next
        ' The last display holds an image, so opening also grabbed and drew all four.
        Assert.NotNull(Field(m_frm.AxFvxDisplayEx4, "m_bmpImage"))
        ' Offset, exposure (us / 1000) and threshold are read from the device.
        Assert.Equal({"0", "10", "128"}, {m_frm.txtOffset.Text, m_frm.txtExposure.Text, m_frm.txtBinLevel.Text})
        ' 10000 us from the stub's OpenDevice / 1000 = 10 on the track bar.
        Assert.Equal(10, m_frm.trcExposure.Value)
        Assert.Empty(m_lstMessages)
    End Sub

    <Fact>
    Public Sub CancelAtStartLeavesNoDeviceAndGrabOff()
        ' The start path: はい in the licence dialog, then キャンセル.
        Answer(Sub(frm) CType(frm, frmLicence).btnYes.PerformClick(), SelectFile(Nothing))
        ' The driver never shows the form, so Load is called directly to run the start path.
        CallPrivate("frmMain_Load")

        Assert.False(m_frm.btnGrab.Enabled)
        Assert.False(m_frm.btnFreerun.Enabled)
        Assert.False(Field(m_frm.AxFvxVideo1, "m_blnOpened"))
        Assert.Empty(m_lstMessages)
    End Sub

    <Fact>
    Public Sub MissingFileShowsTheErrorText()
        ' The file does not exist, so the stub's OpenDevice fails with 6080.
        Open(IO.Path.Combine(m_strDir, "none.conf"))

        Assert.Equal({"ビデオ設定ファイルが見つかりません。"}, m_lstMessages)
        Assert.False(m_frm.btnGrab.Enabled)
    End Sub

    <Fact>
    Public Sub FailureAfterOpeningStillClosesTheDeviceOnExit()
        ' A zero width fails the setup after OpenDevice has succeeded.
        Dim strConf As String = IO.Path.Combine(m_strDir, "zero.conf")
        ' OpenDevice accepts any integer from the file; a Bitmap with zero width then throws
        ' ArgumentException, which records no code, so the error code stays 0, the unknown-error
        ' text.
        IO.File.WriteAllText(strConf, "Width=0" & vbLf)
        Open(strConf)
        Assert.Equal({"不明なエラー"}, m_lstMessages)
        Assert.False(m_frm.btnGrab.Enabled)

        ' OpenDevice had succeeded, so closing the form must still close the device.
        CallPrivate("frmMain_FormClosing", m_frm, New FormClosingEventArgs(CloseReason.UserClosing, False))
        Assert.False(Field(m_frm.AxFvxVideo1, "m_blnOpened"))
    End Sub

    <Fact>
    Public Sub ReselectingDuringFreerunStopsItAndOpensTheNewFile()
        Dim strConf As String = IO.Path.Combine(m_strDir, "small.conf")
        ' Only Width and Height are given; the stub keeps its defaults for CaptureNum and SimGrab.
        IO.File.WriteAllText(strConf, "Width=320" & vbLf & "Height=240" & vbLf)
        Open(SampleConf)
        CallPrivate("btnFreerun_Click")

        Answer(SelectFile(strConf))
        CallPrivate("btnResetVideoConfFile_Click")

        Assert.False(m_frm.Timer1.Enabled)
        Assert.Equal("Freerun", m_frm.btnFreerun.Text)
        Assert.True(m_frm.btnGrab.Enabled)
        ' The width now comes from small.conf, so the slots were rebuilt for the newly opened
        ' device.
        Assert.Equal(320, m_frm.AxFvxImage1.ImageWidth)
        Assert.Empty(m_lstMessages)
    End Sub
End Class
