' Stand-in: the part that the stand-ins for the vendor's ActiveX controls share. There is no COM
' here; the designer calls BeginInit/EndInit and sets OcxState, which is kept and not read.
Namespace FvxStubs
    Public Class FvxControl
        Inherits Control
        Implements ISupportInitialize

        Public Property OcxState As AxHost.State

        Public Sub New()
            ' The vendor's non-visual controls are hidden at run time.
            Visible = False
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
