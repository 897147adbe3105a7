' The tests share Application.Idle and the forms' thread, so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives frmMain as the program does, behind the licence: the form is built without being shown
''' (Load does not run), private handlers are called by reflection, and modal dialogs are answered
''' from Application.Idle.
''' </summary>
Public MustInherit Class FormDriver
    Implements IDisposable

    Protected ReadOnly m_frm As New frmMain
    Protected ReadOnly m_strDir As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
    Protected Shared ReadOnly SampleConf As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "sample.conf")
    Protected ReadOnly m_lstMessages As New List(Of String)
    Private ReadOnly m_queAnswers As New Queue(Of Action(Of Form))
    Private ReadOnly m_lstAnswered As New List(Of Form)

    Public Sub New()
        IO.Directory.CreateDirectory(m_strDir)
        AddHandler Application.Idle, AddressOf OnIdle
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        RemoveHandler Application.Idle, AddressOf OnIdle
        m_frm.Dispose()
        IO.Directory.Delete(m_strDir, True)
    End Sub

    ' Each answer takes the next modal form that appears; message boxes are read and closed.
    Protected Sub Answer(ByVal ParamArray answers() As Action(Of Form))
        ' Earlier dialogs are over; the save dialog shows its same form again.
        m_lstAnswered.Clear()
        For Each actAnswer As Action(Of Form) In answers
            m_queAnswers.Enqueue(actAnswer)
        Next
    End Sub

    Private Sub OnIdle(ByVal sender As Object, ByVal e As EventArgs)
        For Each frm As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            If frm.Visible AndAlso frm.Modal AndAlso Not m_lstAnswered.Contains(frm) Then
                If frm.GetType().Name = "MessageBoxForm" Then
                    m_lstAnswered.Add(frm)
                    m_lstMessages.Add(Field(frm, "msgbox_text"))
                    frm.Close()
                ElseIf m_queAnswers.Count > 0 Then
                    m_lstAnswered.Add(frm)
                    m_queAnswers.Dequeue()(frm)
                End If
            End If
        Next
    End Sub

    ' Answers frmSelectVideoConfFile: OK with the path, or キャンセル for Nothing.
    Protected Function SelectFile(ByVal strPath As String) As Action(Of Form)
        Return Sub(frm As Form)
                   Dim frmSelect As frmSelectVideoConfFile = frm
                   frmSelect.txtVideoConfFilePath.Text = strPath
                   If strPath Is Nothing Then frmSelect.btnCancel.PerformClick() Else frmSelect.btnOK.PerformClick()
               End Sub
    End Function

    ' Opens the device as setVideoConfFile does when the user picks strPath.
    Protected Sub Open(ByVal strPath As String)
        Answer(SelectFile(strPath))
        CallPrivate("setVideoConfFile")
    End Sub

    Protected Function CallPrivate(ByVal strName As String, ByVal ParamArray args() As Object) As Object
        If args.Length = 0 AndAlso strName.Contains("_") Then args = {m_frm, EventArgs.Empty}
        Return GetType(frmMain).GetMethod(strName, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(m_frm, args)
    End Function

    ' Reads a private field of a form or a stand-in.
    Protected Shared Function Field(ByVal obj As Object, ByVal strName As String) As Object
        Dim typ As Type = obj.GetType()
        Do While typ.GetField(strName, BindingFlags.NonPublic Or BindingFlags.Instance) Is Nothing
            typ = typ.BaseType
        Loop
        Return typ.GetField(strName, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(obj)
    End Function

    Protected Function Slot(ByVal intSlot As Integer) As Bitmap
        Return CType(Field(m_frm.AxFvxImage1, "m_bmpSlots"), Bitmap())(intSlot)
    End Function
End Class
