' Stand-in for the vendor's ActiveX display control (no COM here). It paints a copy of an image
' slot, zoomed by Magnification from the top-left with nearest-neighbour pixels, and with
' AScopeMode 1 the middle row's grey levels as a line over it.
Namespace AxFVXCOMDISPLAYEXLib
    Public Class AxFvxDisplayEx
        Inherits FvxStubs.FvxControl

        Private m_bmpImage As Bitmap
        Private m_dblMagnification As Double = 1
        Private m_intAScopeMode As Integer

        Public Sub New()
            Visible = True
            DoubleBuffered = True
        End Sub

        Public Property Magnification As Double
            Get
                Return m_dblMagnification
            End Get
            Set(ByVal value As Double)
                m_dblMagnification = value
                Invalidate()
            End Set
        End Property

        Public Property AScopeMode As Integer
            Get
                Return m_intAScopeMode
            End Get
            Set(ByVal value As Integer)
                m_intAScopeMode = value
                Invalidate()
            End Set
        End Property

        Public Sub CreateDisplay()
            m_bmpImage = Nothing
            Invalidate()
        End Sub

        ' 画像の選択中スロットを写して表示する
        Public Sub DrawImage(ByVal objImage As Object)
            Dim bmpSlot As Bitmap = CType(objImage, AxFVXCOMIMAGELib.AxFvxImage).SelectedSlot
            m_bmpImage = If(bmpSlot Is Nothing, Nothing, CType(bmpSlot.Clone(), Bitmap))
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            ' 画像が無い、または倍率が 0 や無限大なら背景だけ
            If m_bmpImage Is Nothing OrElse Not (m_dblMagnification > 0 AndAlso m_dblMagnification < Double.PositiveInfinity) Then Return
            e.Graphics.InterpolationMode = Drawing2D.InterpolationMode.NearestNeighbor
            e.Graphics.PixelOffsetMode = Drawing2D.PixelOffsetMode.Half
            e.Graphics.DrawImage(m_bmpImage, 0.0F, 0.0F, CSng(m_bmpImage.Width * m_dblMagnification), _
                                 CSng(m_bmpImage.Height * m_dblMagnification))
            If m_intAScopeMode = 1 Then
                ' 中央の行の濃度を、上端 255、下端 0 の線で重ねる
                Dim ptLevels(m_bmpImage.Width - 1) As PointF
                For x As Integer = 0 To m_bmpImage.Width - 1
                    Dim intLevel As Integer = m_bmpImage.GetPixel(x, m_bmpImage.Height \ 2).R
                    ptLevels(x) = New PointF(CSng((x + 0.5) * m_dblMagnification), CSng((Height - 1) * (255 - intLevel) / 255))
                Next
                e.Graphics.DrawLines(Pens.Lime, ptLevels)
            End If
        End Sub
    End Class
End Namespace
