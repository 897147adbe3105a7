''' <summary>
''' The handlers of frmMain, each on an opened device, then the rules and error paths they
''' rest on.
''' </summary>
Public Class OpenedDeviceTests
    Inherits FormDriver

    ''' <summary>
    ''' Reads the stub video control's private field "m_int" &amp; strField, so "GrabCount" reads
    ''' m_intGrabCount; Field walks up base types until the field is found.
    ''' </summary>
    Private ReadOnly Property Video(ByVal strField As String) As Object
        Get
            Return Field(m_frm.AxFvxVideo1, "m_int" & strField)
        End Get
    End Property

    ''' <summary>
    ''' The array order matches the slot order, so Displays()(n) is compared with Slot(n).
    ''' </summary>
    Private Function Displays() As AxFVXCOMDISPLAYEXLib.AxFvxDisplayEx()
        Return {m_frm.AxFvxDisplayEx1, m_frm.AxFvxDisplayEx2, m_frm.AxFvxDisplayEx3, m_frm.AxFvxDisplayEx4}
    End Function

    <Fact>
    Public Sub GrabDrawsEachSlotOnItsDisplayAndShowsTheTime()
        Open(SampleConf)
        m_frm.txtGrabTime.Text = ""

        CallPrivate("btnGrab_Click")

        ' Expects digits, a point, exactly two decimals, then "ms", for example "3.27ms"; the box
        ' was cleared first, so the grab must have written it.
        Assert.Matches("^\d+\.\d\dms$", m_frm.txtGrabTime.Text)
        For intSlot As Integer = 0 To 3
            Dim bmpShown As Bitmap = Field(Displays()(intSlot), "m_bmpImage")
            ' DrawImage keeps a clone of the selected slot, so an equal pixel shows that each
            ' display received its own slot.
            Assert.Equal(Slot(intSlot).GetPixel(5, 5), bmpShown.GetPixel(5, 5))
        Next
        ' The stub's pattern adds 64 * slot to the level, so slots 0 and 1 differ at the same
        ' pixel while the other terms are the same for both.
        Assert.NotEqual(Slot(0).GetPixel(5, 5), Slot(1).GetPixel(5, 5))
        Assert.Empty(m_lstMessages)
    End Sub

    <Fact>
    Public Sub FailedGrabShowsTheDeviceError()
        Open(SampleConf)
        ' The stub treats trigger 2 as external, so the next GrabSync fails with 6041 before it
        ' writes any slot.
        m_frm.cmbTrigger.SelectedIndex = 2

        CallPrivate("btnGrab_Click")

        Assert.Equal({"取込エラー発生 タイムアウトが発生しました。"}, m_lstMessages)
        ' The time box shows zero after a failed grab, not the time of an earlier grab.
        Assert.Equal("0.00ms", m_frm.txtGrabTime.Text)
    End Sub

    <Fact>
    Public Sub FreerunStartsAndStopsTheTimer()
        Open(SampleConf)

        CallPrivate("btnFreerun_Click")
        Assert.True(m_frm.Timer1.Enabled)
        Assert.False(m_frm.btnGrab.Enabled)
        Assert.Equal("Stop", m_frm.btnFreerun.Text)
        ' Read after Open because opening already grabs, so the count is not zero here; one tick
        ' must add exactly one GrabSync.
        Dim intGrabs As Integer = Video("GrabCount")
        CallPrivate("Timer1_Tick")
        Assert.Equal(intGrabs + 1, Video("GrabCount"))
        Assert.True(m_frm.Timer1.Enabled)

        CallPrivate("btnFreerun_Click")
        Assert.False(m_frm.Timer1.Enabled)
        Assert.True(m_frm.btnGrab.Enabled)
        Assert.Equal("Freerun", m_frm.btnFreerun.Text)
    End Sub

    <Fact>
    Public Sub FailingTickEndsFreerun()
        Open(SampleConf)
        CallPrivate("btnFreerun_Click")
        ' Switching to trigger 2 during freerun makes the next tick's grab time out.
        m_frm.cmbTrigger.SelectedIndex = 2

        CallPrivate("Timer1_Tick")

        Assert.Equal({"取込エラー発生 タイムアウトが発生しました。"}, m_lstMessages)
        Assert.False(m_frm.Timer1.Enabled)
        Assert.True(m_frm.btnGrab.Enabled)
        Assert.Equal("Freerun", m_frm.btnFreerun.Text)
        ' The private freerun flag must be cleared too, not only the timer and the buttons.
        Assert.False(Field(m_frm, "m_bInFreerun"))
    End Sub

    <Fact>
    Public Sub ChannelEntrySendsTwiceItsIndex()
        Open(SampleConf)
        m_frm.cmbChannel.SelectedIndex = 1
        ' Index 1 gives channel 2; the value must stay within the stub's 0 to CaptureNum-1 range,
        ' or InRange fails with 6005.
        Assert.Equal(2, Video("Channel"))
    End Sub

    <Fact>
    Public Sub TriggerEntrySendsItsIndex()
        Open(SampleConf)
        m_frm.cmbTrigger.SelectedIndex = 1
        Assert.Equal(1, Video("Trigger"))
    End Sub

    <Fact>
    Public Sub OffsetScrollSendsTheValue()
        Open(SampleConf)
        ' -20 lies inside the stub's offset range of -128 to 127.
        m_frm.trcOffSet.Value = -20
        CallPrivate("trcOffSet_Scroll")
        Assert.Equal(-20, Video("Offset"))
        Assert.Equal("-20", m_frm.txtOffset.Text)
    End Sub

    <Fact>
    Public Sub ExposureScrollSendsMillisecondsTimesThousand()
        Open(SampleConf)
        m_frm.trcExposure.Value = 25
        CallPrivate("trcExposure_Scroll")
        ' The track bar works in ms and the device in us: 25 * 1000 = 25000, inside the stub's
        ' range of 1 to 250000.
        Assert.Equal(25000, Video("Exposure"))
        Assert.Equal("25", m_frm.txtExposure.Text)
    End Sub

    <Fact>
    Public Sub BinarizeModeResizesTheSlotsForTheNextGrab()
        Open(SampleConf)
        m_frm.cmbImageType.SelectedIndex = 1
        Assert.Equal(1, Video("BinMode"))
        ' Checks slot 3, the last one, so the change must rebuild every slot in 1bpp and not only
        ' the one in use.
        Assert.Equal(Imaging.PixelFormat.Format1bppIndexed, Slot(3).PixelFormat)

        ' GrabSync fails with 6045 if any slot's size or format differs from the device's, so an
        ' empty message list shows the rebuild matched bin mode 1.
        CallPrivate("btnGrab_Click")
        Assert.Empty(m_lstMessages)
    End Sub

    <Fact>
    Public Sub ThresholdScrollSendsTheValue()
        Open(SampleConf)
        ' 200 lies inside the stub's threshold range of 0 to 255.
        m_frm.trcBinLevel.Value = 200
        CallPrivate("trcBinLevel_Scroll")
        Assert.Equal(200, Video("Threshold"))
        Assert.Equal("200", m_frm.txtBinLevel.Text)
    End Sub

    <Fact>
    Public Sub SettingsBeforeTheDeviceOpensSendNothing()
        ' Each combo gets one item, so that selecting index 0 is valid and raises its change
        ' handler.
        For Each cmb As ComboBox In {m_frm.cmbChannel, m_frm.cmbTrigger, m_frm.cmbImageType}
            cmb.Items.Add("0")
            cmb.SelectedIndex = 0
        Next
        CallPrivate("trcBinLevel_Scroll")
        ' Any setter on the unopened stub would fail with 6030 and record it, so an error code
        ' that stays 0 shows that no call reached the device.
        Assert.Equal(0, Video("Err"))
        Assert.Empty(m_lstMessages)
    End Sub

    <Fact>
    Public Sub ZoomStepsStopAtTheirLimitsAndX1Resets()
        CallPrivate("btnDispMinus_Click")
        ' One step down from 1.0 gives 0.5, and the minus button is then disabled.
        Assert.Equal(0.5, m_frm.AxFvxDisplayEx4.Magnification)
        Assert.False(m_frm.btnDispMinus.Enabled)

        ' Nineteen steps of 0.5 from 0.5 reach 10.0; each check reads a different display, so all
        ' four must move together.
        For intStep As Integer = 1 To 19
            CallPrivate("btnDispPlus_Click")
        Next
        Assert.Equal(10.0, m_frm.AxFvxDisplayEx3.Magnification)
        Assert.True(m_frm.btnDispPlus.Enabled)
        CallPrivate("btnDispPlus_Click")
        ' One more step gives 10.5, the top, where plus is disabled.
        Assert.Equal(10.5, m_frm.AxFvxDisplayEx2.Magnification)
        Assert.False(m_frm.btnDispPlus.Enabled)

        CallPrivate("btnDisp1_Click")
        Assert.All(Displays(), Sub(dsp) Assert.Equal(1.0, dsp.Magnification))
        ' And evaluates both sides, so both buttons must be enabled.
        Assert.True(m_frm.btnDispPlus.Enabled And m_frm.btnDispMinus.Enabled)
    End Sub

    <Theory>
    <InlineData(256, 244, 0.4)>
    <InlineData(400, 150, 0.3125)>
    Public Sub FullFitsTheImageIntoDisplay1(ByVal intWidth As Integer, ByVal intHeight As Integer, ByVal dblZoom As Double)
        Open(SampleConf)
        m_frm.AxFvxDisplayEx1.Size = New Size(intWidth, intHeight)
        CallPrivate("btnDispFull_Click")
        Assert.All(Displays(), Sub(dsp) Assert.Equal(dblZoom, dsp.Magnification))
        ' Below 0.5 one more step down would give zero or less.
        Assert.False(m_frm.btnDispMinus.Enabled)
    End Sub

    <Fact>
    Public Sub AScopeSetsAllFourDisplays()
        m_frm.chkAScope.Checked = True
        ' A checked box gives mode 1 on every display, and an unchecked box gives 0.
        Assert.All(Displays(), Sub(dsp) Assert.Equal(1, dsp.AScopeMode))
        m_frm.chkAScope.Checked = False
        Assert.All(Displays(), Sub(dsp) Assert.Equal(0, dsp.AScopeMode))
    End Sub

    ' Answers the save dialog with a file name typed into its box, or Cancel for Nothing.
    Private Sub SaveAs(ByVal strName As String)
        Answer(Sub(frm)
                   ' These are private fields of the dialog's implementation, reached through
                   ' Field; Answer clears the answered list first, so the reused dialog form is
                   ' answered again.
                   CType(Field(m_frm.SaveFileDialog1, "fileNameComboBox"), ComboBox).Text = strName
                   CType(Field(m_frm.SaveFileDialog1, If(strName Is Nothing, "cancelButton", "openSaveButton")), Button).PerformClick()
               End Sub)
        CallPrivate("btnSaveImage_Click")
    End Sub

    <Fact>
    Public Sub SaveWritesEachSlotToItsOwnFile()
        Open(SampleConf)
        ' Saving as "shot.bmp" is expected to write shot_0.bmp to shot_3.bmp, with the slot number
        ' put before the extension.
        SaveAs(IO.Path.Combine(m_strDir, "shot.bmp"))

        For intSlot As Integer = 0 To 3
            Using bmpSaved As New Bitmap(IO.Path.Combine(m_strDir, "shot_" & intSlot & ".bmp"))
                Assert.Equal(Slot(intSlot).GetPixel(7, 3), bmpSaved.GetPixel(7, 3))
            End Using
        Next
        Assert.Empty(m_lstMessages)
    End Sub

    <Fact>
    Public Sub CancelAfterASaveWritesNothing()
        Open(SampleConf)
        SaveAs(IO.Path.Combine(m_strDir, "shot.bmp"))
        ' The first save must have written exactly four files.
        Assert.Equal(4, IO.Directory.GetFiles(m_strDir).Length)
        ' Removed so that Mono's dialog makes no thumbnails of them: Cancel during that deadlocks.
        Array.ForEach(IO.Directory.GetFiles(m_strDir), AddressOf IO.File.Delete)
        ' A fresh grab gives new images, so Cancel really has something it could have written.
        CallPrivate("btnGrab_Click")
        SaveAs(Nothing)
        Assert.Empty(IO.Directory.GetFiles(m_strDir))
        Assert.Empty(m_lstMessages)
    End Sub

    <Fact>
    Public Sub FailedSaveShowsItsCode()
        ' Without Open, the selected slot holds no image, so the stub's SaveBitmap records code 1
        ' and throws before any file is written.
        SaveAs(IO.Path.Combine(m_strDir, "empty.bmp"))
        Assert.Equal({"保存に失敗しました。(ErrCode=1)"}, m_lstMessages)
        Assert.Empty(IO.Directory.GetFiles(m_strDir))
    End Sub

    <Fact>
    Public Sub ResizeSharesTheSpaceRightOfAndBelowDisplay1()
        ' Display 1 at its designer place (Mono's font scaling moves it when the form is built).
        m_frm.AxFvxDisplayEx1.Location = New Point(323, 12)
        ' From the asserted numbers, 614 - 323 = 291 = 276 + 15 and 351 - 12 = 339 = 319 + 20, so
        ' the four displays sit on a 291 by 339 px grid.
        m_frm.Size = New Size(900, 700)
        Assert.Equal(New Size(276, 319), m_frm.AxFvxDisplayEx4.Size)
        Assert.Equal(New Point(614, 12), m_frm.AxFvxDisplayEx2.Location)
        Assert.Equal(New Point(323, 351), m_frm.AxFvxDisplayEx3.Location)
        Assert.Equal(New Point(614, 351), m_frm.AxFvxDisplayEx4.Location)
    End Sub

    <Fact>
    Public Sub ClosingStopsTheTimerAndClosesTheDevice()
        Open(SampleConf)
        CallPrivate("btnFreerun_Click")
        ' The handler is called directly with UserClosing; the cleared m_blnOpened shows that
        ' CloseDevice reached the stub during freerun.
        CallPrivate("frmMain_FormClosing", m_frm, New FormClosingEventArgs(CloseReason.UserClosing, False))
        Assert.False(m_frm.Timer1.Enabled)
        Assert.False(Field(m_frm.AxFvxVideo1, "m_blnOpened"))
    End Sub

    <Fact>
    Public Sub ErrorCodesGiveTheirTextOrUnknown()
        ' 6005 is the stub's out-of-range code; code 0, which no failure records, gives the
        ' unknown-error text.
        Assert.Equal("パラメータが不正です。", CallPrivate("GetFvxVideoErrMsg", 6005))
        Assert.Equal("不明なエラー", CallPrivate("GetFvxVideoErrMsg", 0))
    End Sub
End Class
