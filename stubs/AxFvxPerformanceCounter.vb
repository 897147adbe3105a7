' Stand-in for the vendor's ActiveX performance counter control (no COM here): a stopwatch.
Namespace AxFVXCOMPERFORMANCECOUNTERLib
    Public Class AxFvxPerformanceCounter
        Inherits FvxStubs.FvxControl

        Private m_swCount As New Diagnostics.Stopwatch

        Public Sub StartCount()
            m_swCount.Restart()
        End Sub

        ' StartCount からの経過時間 (ms)
        Public Sub StopCount(ByRef dblTime As Double)
            m_swCount.Stop()
            dblTime = m_swCount.Elapsed.TotalMilliseconds
        End Sub
    End Class
End Namespace
