' Stand-in for the vendor's ActiveX file access control (no COM here). SaveBitmap writes the
' image's selected slot to FilePath as a BMP file. A failure records its code for GetErrReport
' and throws: 1 when the slot holds no image, 2 when the file cannot be written.
Namespace AxFVXCOMFILEACCESSLib
    Public Class AxFvxFileAccess
        Inherits FvxStubs.FvxControl

        Private m_intErr As Integer
        Public Property FilePath As String = ""

        Public Sub SaveBitmap(ByVal objImage As Object)
            Dim bmpSlot As Bitmap = CType(objImage, AxFVXCOMIMAGELib.AxFvxImage).SelectedSlot
            If bmpSlot Is Nothing Then
                m_intErr = 1
                Throw New InvalidOperationException("No image in the selected slot.")
            End If
            Try
                bmpSlot.Save(FilePath, ImageFormat.Bmp)
            Catch ex As Exception
                m_intErr = 2
                Throw
            End Try
        End Sub

        Public Sub GetErrReport(ByRef intErr As Integer)
            intErr = m_intErr
        End Sub
    End Class
End Namespace
