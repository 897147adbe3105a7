''' <summary>
''' ビデオ設定ファイル選択: OK のとき、選んだパスを strVideoConfFilePath に入れて frmMain に返します。
''' 空のパスや無いファイルは frmMain とデバイスが扱うので、ここでは確認しません。
''' </summary>
Public Class frmSelectVideoConfFile
    ''' <summary>
    ''' Starts empty and changes only in btnOK_Click, so a dialog closed without OK leaves the last
    ''' value stored by OK, or the empty string if OK was never clicked.
    ''' </summary>
    Public strVideoConfFilePath As String = ""  'ビデオ設定ファイルのパス

    '============================================================
    '参照
    '============================================================
    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        ' Cancelling the file dialog leaves the text box as it was.
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtVideoConfFilePath.Text = OpenFileDialog1.FileName
        End If
    End Sub

    '============================================================
    'OK
    '============================================================
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Takes the box's text as typed or browsed, with no trimming and no existence check.
        strVideoConfFilePath = txtVideoConfFilePath.Text
    End Sub
End Class
