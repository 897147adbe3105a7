' Stand-in for the vendor's ActiveX image control (no COM here). It holds ImageNum slots, each a
' grey-scale Bitmap (8 bits, or 1 bit in binarize mode 1), which the other stand-ins read and
' write through GetOcx.
Namespace AxFVXCOMIMAGELib
    Public Class AxFvxImage
        Inherits FvxStubs.FvxControl

        Friend m_bmpSlots(0) As Bitmap
        Public Property CurrentNo As Integer

        Public Property ImageNum As Integer
            Get
                Return m_bmpSlots.Length
            End Get
            Set(ByVal value As Integer)
                ReDim Preserve m_bmpSlots(value - 1)
            End Set
        End Property

        ' 選択中のスロットの画像 (空、または範囲外なら Nothing)
        Friend ReadOnly Property SelectedSlot As Bitmap
            Get
                If CurrentNo < 0 OrElse CurrentNo >= m_bmpSlots.Length Then Return Nothing
                Return m_bmpSlots(CurrentNo)
            End Get
        End Property

        Public ReadOnly Property ImageWidth As Integer
            Get
                If SelectedSlot Is Nothing Then Return 0
                Return SelectedSlot.Width
            End Get
        End Property

        Public ReadOnly Property ImageHeight As Integer
            Get
                If SelectedSlot Is Nothing Then Return 0
                Return SelectedSlot.Height
            End Get
        End Property

        Public Function GetOcx() As Object
            Return Me
        End Function
    End Class
End Namespace
