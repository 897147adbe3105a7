''' <summary>
''' Jobs 1 to 3: the licence, opening the device from the chosen configuration file, re-selecting it.
''' </summary>
Public Class StartTests
    Inherits FormDriver

    <Fact>
    Public Sub OpeningSampleConfGrabsFourImagesAndFillsTheControls()
        Open(SampleConf)

        Assert.True(m_frm.btnGrab.Enabled)
        Assert.True(m_frm.btnFreerun.Enabled)
        Assert.Equal({"CH0-3", "CH4-7"}, m_frm.cmbChannel.Items.Cast(Of String)())
        For intSlot As Integer = 0 To 3
            m_frm.AxFvxImage1.CurrentNo = intSlot
            Assert.Equal(640, m_frm.AxFvxImage1.ImageWidth)
            Assert.Equal(480, m_frm.AxFvxImage1.ImageHeight)
        Next
        Assert.Empty(m_lstMessages)
    End Sub
End Class
