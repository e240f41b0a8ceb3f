''' <summary>
''' Keeps a songs folder under the startup path in step with a list box of its audio files (.mp3,
''' .wma, .wav, .mid). Adding copies the chosen files into the folder and deleting removes the
''' selected one. Both then rebuild the list from disk through FillAudioList, even after an error,
''' so the list always reflects the folder's real contents. The form stays on top only while it is
''' active.
''' </summary>
Public Class AddAudioForm

    ''' <summary>
    ''' No trailing separator: every path adds "\" itself, and FillAudioList strips m_Path.Length +
    ''' 1 characters.
    ''' </summary>
    Dim m_Path As String = Application.StartupPath & "\songs"

    Private Sub AddAudioForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '设置窗体大小
        Me.MaximumSize = Me.Size
        Me.MinimumSize = Me.Size

        '填充列表
        FillAudioList()
    End Sub
    Private Sub BTadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTadd.Click
        Dim strName As String = Nothing

        Try
            With OpenFileDialog1
                .FileName = ""
                If .ShowDialog = DialogResult.OK Then
                    If .FileNames.Length > 0 Then
                        For Each file As String In .FileNames
                            ' Example: "C:\music\a.mp3" or "/music/a.mp3" gives "a.mp3".
                            strName = file.Remove(0, file.LastIndexOfAny("\/") + 1)
                            ' Overwrite is True, so adding a file whose name already exists
                            ' replaces the stored copy.
                            System.IO.File.Copy(file, m_Path & "\" & strName, True)
                            System.IO.File.SetAttributes(m_Path & "\" & strName, IO.FileAttributes.Normal)
                        Next
                        FillAudioList()
                        ' FillAudioList selects index 0, so this moves the selection to the last
                        ' file copied.
                        LBaudio.SelectedItem = strName
                    End If
                End If
            End With
        Catch ex As Exception
            MessageBox.Show("添加背景音乐失败！" & ex.Message, "温馨提示", MessageBoxButtons.OK, MessageBoxIcon.Error)
            FillAudioList()
        End Try
    End Sub
    Public Sub FillAudioList()
        Dim Filename As String

        LBaudio.Items.Clear()
        For Each Filename In IO.Directory.GetFiles(m_Path)
            ' ToUpper makes the extension test case-insensitive.
            If (Filename.ToUpper.EndsWith(".MP3")) Or _
            (Filename.ToUpper.EndsWith(".WMA")) Or _
            (Filename.ToUpper.EndsWith(".WAV")) Or _
            (Filename.ToUpper.EndsWith(".MID")) Then
                ' Example: m_Path "C:\app\songs" has 12 characters, so removing 13 from
                ' "C:\app\songs\a.mp3" leaves "a.mp3".
                LBaudio.Items.Add(Filename.Remove(0, m_Path.Length + 1))
            End If
        Next
        GroupBox1.Text = "背景音乐：" & LBaudio.Items.Count.ToString & "首"
        ' Delete is enabled only while an item exists and is selected, which BTdelete_Click relies
        ' on.
        If LBaudio.Items.Count > 0 Then
            LBaudio.SelectedIndex = 0
            BTdelete.Enabled = True
        Else
            BTdelete.Enabled = False
        End If
    End Sub
    Private Sub BTdelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTdelete.Click
        Try
            ' Resetting attributes to Normal first lets File.Delete remove read-only files.
            System.IO.File.SetAttributes(m_Path & "\" & LBaudio.SelectedItem.ToString, IO.FileAttributes.Normal)
            System.IO.File.Delete(m_Path & "\" & LBaudio.SelectedItem.ToString)
            FillAudioList()
        Catch ex As Exception
            MessageBox.Show("删除背景音乐失败！" & ex.Message, "温馨提示", MessageBoxButtons.OK, MessageBoxIcon.Error)
            FillAudioList()
        End Try
    End Sub
    Private Sub BTclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTclose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Remains topmost only while focused, so other windows can cover it once it loses focus.
    ''' </summary>
    Private Sub AddAudioForm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Me.TopMost = True
    End Sub
    Private Sub AddAudioForm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        Me.TopMost = False
    End Sub
End Class
