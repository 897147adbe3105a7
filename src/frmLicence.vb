''' <summary>
''' ライセンス認証: 起動時に frmMain が表示し、はい (DialogResult.Yes) のときだけ先へ進みます。
''' </summary>
Public Class frmLicence

End Class
