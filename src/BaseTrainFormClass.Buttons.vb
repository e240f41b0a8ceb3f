' Drives the shared training window's picture buttons and its personal-settings panel. Each
' picture button swaps embedded images between hover ("b"), pressed or normal ("a") and disabled
' ("d") states, and `m_ButtonText` or `g_CurrentTrainName` chooses which image set applies.
' Settings flow in a round trip: `SetPersonalValueFromDB` fills the checkboxes, combos and colour
' swatches from the user's row, and `ClickOk` writes the same controls back through
' `DataOperator.SavePersonalValues`, with colours stored as "R,G,B" text. `EnableButton` greys out
' the window while a modal step runs and restores it afterwards. Navigation clicks move the
' exercise with `BackOrNextItem` and then reload the content with `SetIeContent`, in that order.
Partial Public Class BaseTrainFormClass
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Label of the start button's current mode, compared against the literal captions in the
    ''' start-button handlers and in `EnableButton`; a value matching no case leaves the start image
    ''' unchanged on hover and press.
    ''' </summary>
    Protected m_ButtonText As String
    ''' <summary>
    ''' Set to True by `SetMyArticle` just before the article list is bound and its selection set;
    ''' nothing here resets it.
    ''' </summary>
    Protected m_SetMyArticleFlag As Boolean
    ''' <summary>
    ''' Set to True by `SetAudio` just before the song list's selection is set; nothing here resets
    ''' it.
    ''' </summary>
    Protected m_SetAudioFlag As Boolean


#Region " Windows 窗体设计器生成的代码 "


    ''' <summary>
    ''' Serves as the settings preview: its BackColor is saved and loaded as the "Forecolor" column,
    ''' its ForeColor as "Fontcolor", and its font size follows `CBfont`.
    ''' </summary>
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents myColorDialog As System.Windows.Forms.ColorDialog
    Friend WithEvents CKaudio As System.Windows.Forms.CheckBox
    Protected WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Protected WithEvents CBfont As System.Windows.Forms.ComboBox
    Protected WithEvents LBback As System.Windows.Forms.Label
    Protected WithEvents LBfore As System.Windows.Forms.Label
    Protected WithEvents LBword As System.Windows.Forms.Label
    Protected WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents CBauto As System.Windows.Forms.CheckBox
    Friend WithEvents PicBTclose As System.Windows.Forms.PictureBox
    Friend WithEvents PicBTmin As System.Windows.Forms.PictureBox
    Protected WithEvents PicBTsetup As System.Windows.Forms.PictureBox
    Protected WithEvents PicBTstart As System.Windows.Forms.PictureBox
    Protected WithEvents PicBTclass As System.Windows.Forms.PictureBox
    Friend WithEvents LBstatus As System.Windows.Forms.Label
    Protected WithEvents LBclass As System.Windows.Forms.Label
    Protected WithEvents LBtitle As System.Windows.Forms.Label
    Friend WithEvents PicBTback As System.Windows.Forms.PictureBox
    Friend WithEvents PicBTnext As System.Windows.Forms.PictureBox
    Protected WithEvents UCiexplorer1 As Training.UCiexplorer
    Friend WithEvents CBbgaudio As System.Windows.Forms.CheckBox
    Friend WithEvents CBaudiolist As System.Windows.Forms.ComboBox
    Friend WithEvents CBmyarticlelist As System.Windows.Forms.ComboBox
    Friend WithEvents CBmyarticle As System.Windows.Forms.CheckBox
    Protected WithEvents CBbgimg As System.Windows.Forms.ComboBox
    Friend WithEvents btnDecreaseVolume As System.Windows.Forms.Button
    Friend WithEvents btnIncreaseVolume As System.Windows.Forms.Button


#End Region
    ''' <summary>
    ''' Saves every panel setting, then hides the panel and re-enables the window. Checkboxes are
    ''' stored as 1/0 and colours as "R,G,B", e.g. pure red is saved as "255,0,0", which is the
    ''' format `SetPersonalValueFromDB` splits back apart. The combo selections are stored as
    ''' indexes, not as text.
    ''' </summary>
    Protected Overridable Sub ClickOk()
        GroupBox1.Visible = False
        Label1.Visible = False

        Dim myDataOperator As New DataOperator
        myDataOperator.SavePersonalValues(0, IIf(CKaudio.Checked, 1, 0), CBfont.SelectedIndex, Panel1.BackColor.R.ToString + "," + Panel1.BackColor.G.ToString + "," + Panel1.BackColor.B.ToString, Label1.BackColor.R.ToString + "," + Label1.BackColor.G.ToString + "," + Label1.BackColor.B.ToString, Label1.ForeColor.R.ToString + "," + Label1.ForeColor.G.ToString + "," + Label1.ForeColor.B.ToString, IIf(CBauto.Checked, 1, 0), CBbgimg.SelectedIndex)

        EnableButton(True)
    End Sub

    Protected Overridable Sub ClickCancel()
        GroupBox1.Visible = False
        Label1.Visible = False

        EnableButton(True)
    End Sub

    ''' <summary>
    ''' Expects the user table to hold a row for `g_UserID`, because only `rowArr(0)` is read.
    ''' Single quotes in the ID are doubled so that `DataTable.Select` treats them as literal text
    ''' inside the quoted filter. Each colour column must hold three comma-separated numbers from 0
    ''' to 255, e.g. "0,128,255", for `Color.FromArgb` to accept them.
    ''' </summary>
    Protected Overridable Sub SetPersonalValueFromDB()
        Dim ds As DataTable
        Dim rowArr() As DataRow
        Dim valArr() As String
        Dim myDataOperator As New DataOperator

        ds = myDataOperator.GetUserInfo
        rowArr = ds.Select("UserID='" + Replace(UserInfoModule.g_UserID, "'", "''") + "'")
        CBauto.Checked = IIf(rowArr(0)("TrainMode") = 1, True, False)
        CKaudio.Checked = IIf(rowArr(0)("SoundFlag") = 1, True, False)
        ' The font size and background image are restored as combo indexes, so the stored values
        ' must fall within each combo's item range.
        CBfont.SelectedIndex = rowArr(0)("Fontsize")
        CBbgimg.SelectedIndex = rowArr(0)("BgImgType")
        g_BgImgIndex = rowArr(0)("BgImgType")

        valArr = Split(rowArr(0)("Bgcolor"), ",")
        Panel1.BackColor = Color.Transparent

        valArr = Split(rowArr(0)("Forecolor"), ",")
        Label1.BackColor = Color.FromArgb(valArr(0), valArr(1), valArr(2))
        ' Each swatch label mirrors its colour so that the panel shows the current choice.
        LBfore.BackColor = Label1.BackColor
        valArr = Split(rowArr(0)("Fontcolor"), ",")
        Label1.ForeColor = Color.FromArgb(valArr(0), valArr(1), valArr(2))
        LBword.BackColor = Label1.ForeColor
        ' The selected item itself is used as the point size, so the font combo's items must be
        ' numeric.
        Label1.Font = New Font(Label1.Font.Name, CBfont.SelectedItem)
    End Sub

    ''' <summary>
    ''' `ClassInfo` is shown modally and disposed as soon as it closes. The navigation buttons are
    ''' then refreshed and the content reloaded for whatever course was chosen.
    ''' </summary>
    Protected Overridable Sub SelectClassNum()
        g_ClassInfoForm = New ClassInfo

        g_ClassInfoForm.ShowDialog(Me)
        g_ClassInfoForm.Dispose()

        Me.BackOrNextItem(0)
        Me.SetIeContent()
    End Sub

    ''' <summary>
    ''' The loop reaches only the form's top-level controls, and the four controls re-enabled
    ''' afterwards stay usable either way. When enabling, the back/next images come from
    ''' `BackOrNextItem(0)`. When disabling, the test or exercise image set is chosen from
    ''' `m_ButtonText`.
    ''' </summary>
    Protected Sub EnableButton(ByVal enable As Boolean)
        Dim ctl As System.Windows.Forms.Control

        For Each ctl In Me.Controls
            ctl.Enabled = enable
        Next

        PicBTsetup.Image = New Bitmap(GetEmbeddedResource(IIf(enable, "个性设置a.png", "个性设置d.png")))
        PicBTclass.Image = New Bitmap(GetEmbeddedResource(IIf(enable, "课程安排a.png", "课程安排d.png")))
        PicBTstart.Image = New Bitmap(GetEmbeddedResource(IIf(enable, "开始练习a.png", "开始练习d.png")))
        If enable Then
            Me.BackOrNextItem(0)
        Else
            If m_ButtonText = "开始测试" Or m_ButtonText = "再测一次" Then
                PicBTback.Image = New Bitmap(GetEmbeddedResource(IIf(enable, "横向测试a.png", "横向测试d.png")))
                PicBTnext.Image = New Bitmap(GetEmbeddedResource(IIf(enable, "纵向测试a.png", "纵向测试d.png")))
            Else
                PicBTback.Image = New Bitmap(GetEmbeddedResource(IIf(enable, "上一练习a.png", "上一练习d.png")))
                PicBTnext.Image = New Bitmap(GetEmbeddedResource(IIf(enable, "下一练习a.png", "下一练习d.png")))
            End If
        End If

        LBstatus.Enabled = True
        Panel1.Enabled = True
        LBtitle.Enabled = True
        LBclass.Enabled = True

        ' The embedded browser control is hidden, not just disabled, while the window is locked.
        UCiexplorer1.Visible = enable
    End Sub

    ''' <summary>
    ''' Demo mode keeps only the first two articles. The loop deletes from the end so that the
    ''' indexes still to visit stay valid; with 5 rows it removes indexes 4, 3 and 2.
    ''' </summary>
    Protected Sub SetMyArticle()
        Dim ds As DataTable
        Dim i As Integer

        With New DataOperator
            ds = .GetAllUserArticle

        End With

        If IsDemo() Then
            If ds.Rows.Count > 2 Then
                For i = ds.Rows.Count - 1 To 2 Step -1
                    ds.Rows.RemoveAt(i)
                Next
            End If
        End If

        m_SetMyArticleFlag = True
        With CBmyarticlelist
            .DisplayMember = "Title"
            .ValueMember = "ID"
            .DataSource = ds
        End With
        ' If the remembered article ID no longer exists, the first article is chosen and its ID is
        ' written back to `g_UseMyArticleID`. With no articles at all, the feature is switched off
        ' and its list is locked.
        If ds.Rows.Count > 0 Then
            CBmyarticle.Checked = g_UseMyArticleFlag
            CBmyarticlelist.Enabled = g_UseMyArticleFlag
            If ds.Select("ID=" + g_UseMyArticleID.ToString).Length > 0 Then
                CBmyarticlelist.SelectedValue = g_UseMyArticleID
            Else
                CBmyarticlelist.SelectedIndex = 0
                g_UseMyArticleID = CBmyarticlelist.SelectedValue
            End If
        Else
            CBmyarticle.Checked = False
            CBmyarticlelist.Enabled = False
        End If
    End Sub
    
    ''' <summary>
    ''' 设置背景音乐
    ''' </summary>
    Protected Sub SetAudio()
        ' The list is rebuilt from `g_IndexForm.songs` each time. The checkbox follows whether the
        ' shared player is paused rather than any stored setting, and the volume buttons are
        ' enabled only while background music is on.
        CBaudiolist.Items.Clear()
        If g_IndexForm.songs Is Nothing Then
            CBbgaudio.Checked = False
            CBaudiolist.Enabled = False
        Else
            For Each item As String In g_IndexForm.songs
                ' Only the file name after the last backslash or slash is shown, e.g.
                ' "C:\music\a.mp3" becomes "a.mp3". With neither, LastIndexOfAny returns -1 and
                ' Remove(0, 0) keeps the whole string.
                CBaudiolist.Items.Add(item.Remove(0, item.LastIndexOfAny("\/") + 1))
            Next
            m_SetAudioFlag = True
            ' `songindex` must be a valid index into the list just built.
            CBaudiolist.SelectedIndex = g_IndexForm.songindex
            If Not g_MusicPlayer.IsPaused Then
                CBbgaudio.Checked = True
                CBaudiolist.Enabled = True
            Else
                CBbgaudio.Checked = False
                CBaudiolist.Enabled = False
            End If
        End If
        If CBbgaudio.Checked Then
            SetVolumeBtnStatus()
        Else
            Me.btnDecreaseVolume.Enabled = False
            Me.btnIncreaseVolume.Enabled = False
        End If

    End Sub


    Private Sub stoptimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        DoEyeStop()
    End Sub

#Region "按钮事件处理"
    ''' <summary>
    ''' Hovering plays a click sound and shows the "b" image matching the current start-button mode.
    ''' </summary>
    Private Sub PicBTstart_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        PlaySoundFile("button.wav")
        Select Case m_ButtonText
            Case "开始训练"
                PicBTstart.Image = New Bitmap(GetEmbeddedResource("开始练习b.png"))
            Case "再练一次"
                PicBTstart.Image = New Bitmap(GetEmbeddedResource("再练一次b.png"))
            Case "停止"
                PicBTstart.Image = New Bitmap(GetEmbeddedResource("停止b.png"))
            Case "再测一次"
                PicBTstart.Image = New Bitmap(GetEmbeddedResource("再测一次b.png"))
            Case "开始测试"
                PicBTstart.Image = New Bitmap(GetEmbeddedResource("开始测试b.png"))
        End Select
    End Sub

    ''' <summary>
    ''' Pressing and leaving both return the start button to its "a" image for the current mode.
    ''' </summary>
    Private Sub PicBTstart_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Select Case m_ButtonText
            Case "开始训练"
                PicBTstart.Image = New Bitmap(GetEmbeddedResource("开始练习a.png"))
            Case "再练一次"
                PicBTstart.Image = New Bitmap(GetEmbeddedResource("再练一次a.png"))
            Case "停止"
                PicBTstart.Image = New Bitmap(GetEmbeddedResource("停止a.png"))
            Case "再测一次"
                PicBTstart.Image = New Bitmap(GetEmbeddedResource("再测一次a.png"))
            Case "开始测试"
                PicBTstart.Image = New Bitmap(GetEmbeddedResource("开始测试a.png"))
        End Select
    End Sub

    Private Sub PicBTstart_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        Select Case m_ButtonText
            Case "开始训练"
                PicBTstart.Image = New Bitmap(GetEmbeddedResource("开始练习a.png"))
            Case "再练一次"
                PicBTstart.Image = New Bitmap(GetEmbeddedResource("再练一次a.png"))
            Case "停止"
                PicBTstart.Image = New Bitmap(GetEmbeddedResource("停止a.png"))
            Case "再测一次"
                PicBTstart.Image = New Bitmap(GetEmbeddedResource("再测一次a.png"))
            Case "开始测试"
                PicBTstart.Image = New Bitmap(GetEmbeddedResource("开始测试a.png"))
        End Select
    End Sub

    ''' <summary>
    ''' The current settings are saved before the start/stop action runs.
    ''' </summary>
    Private Sub PicBTstart_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Label1.Visible = False
        Me.ClickOk()
        Me.ClickStartOrStop()
    End Sub


    Private Sub skiptimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.BeginTrain()
    End Sub

    Private Sub CBfont_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetFontSize()
    End Sub

    ''' <summary>
    ''' Hover shows the "b" image; press and leave restore the "a" image.
    ''' </summary>
    Private Sub PicBTclass_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        PlaySoundFile("button.wav")
        PicBTclass.Image = New Bitmap(GetEmbeddedResource("课程安排b.png"))
    End Sub

    Private Sub PicBTclass_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        PicBTclass.Image = New Bitmap(GetEmbeddedResource("课程安排a.png"))
    End Sub

    Private Sub PicBTclass_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        PicBTclass.Image = New Bitmap(GetEmbeddedResource("课程安排a.png"))
    End Sub

    Private Sub PicBTclass_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        SelectClassNum()
    End Sub

    Private Sub PicBTsetup_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        PicBTsetup.Image = New Bitmap(GetEmbeddedResource("个性设置b.png"))
    End Sub

    Private Sub PicBTsetup_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        PicBTsetup.Image = New Bitmap(GetEmbeddedResource("个性设置a.png"))
    End Sub

    Private Sub PicBTsetup_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        PicBTsetup.Image = New Bitmap(GetEmbeddedResource("个性设置a.png"))
    End Sub

    Private Sub PicBTsetup_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ClickSetup()
    End Sub


#End Region

    '设置背景色
    Private Sub LBback_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If myColorDialog.ShowDialog() = DialogResult.OK Then
            Panel1.BackColor = myColorDialog.Color
            LBback.BackColor = myColorDialog.Color
        End If
    End Sub

    '设置提示条背景色
    Private Sub LBfore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetForeColor()
    End Sub

    '设置文字色
    Private Sub LBword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetFontColor()
    End Sub

    Private Sub BTdefaultset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DefaultSet()
    End Sub

    Private Sub BTok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ClickOk()
    End Sub

    Private Sub BTcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ClickCancel()
    End Sub

#Region "下一练习按钮处理"
    ''' <summary>
    ''' During the reading test, the back and next buttons use the "横向测试" and "纵向测试" images instead
    ''' of the exercise-stepping images.
    ''' </summary>
    Private Sub PicBTnext_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        PlaySoundFile("button.wav")
        If g_CurrentTrainName = g_READTEST Then
            PicBTnext.Image = New Bitmap(GetEmbeddedResource("纵向测试b.png"))
        Else
            PicBTnext.Image = New Bitmap(GetEmbeddedResource("下一练习b.png"))
        End If
    End Sub

    Private Sub PicBTnext_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If g_CurrentTrainName = g_READTEST Then
            PicBTnext.Image = New Bitmap(GetEmbeddedResource("纵向测试a.png"))
        Else
            PicBTnext.Image = New Bitmap(GetEmbeddedResource("下一练习a.png"))
        End If
    End Sub

    ''' <summary>
    ''' Leaving the button calls `BackOrNextItem` with 0 instead of setting an image directly; the
    ''' other callers here also use 0 to refresh without moving.
    ''' </summary>
    Private Sub PicBTnext_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.BackOrNextItem(0)

    End Sub

    ''' <summary>
    ''' The step is applied first so that `SetIeContent` loads the exercise just moved to; a step of
    ''' 1 moves forward here and -1 moves back.
    ''' </summary>
    Private Sub PicBTnext_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.BackOrNextItem(1)
        Me.SetIeContent()
    End Sub
#End Region


#Region "上一练习按钮处理"
    Private Sub PicBTback_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        PlaySoundFile("button.wav")
        If g_CurrentTrainName = g_READTEST Then
            PicBTback.Image = New Bitmap(GetEmbeddedResource("横向测试b.png"))
        Else
            PicBTback.Image = New Bitmap(GetEmbeddedResource("上一练习b.png"))
        End If
    End Sub

    Private Sub PicBTback_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If g_CurrentTrainName = g_READTEST Then
            PicBTback.Image = New Bitmap(GetEmbeddedResource("横向测试a.png"))
        Else
            PicBTback.Image = New Bitmap(GetEmbeddedResource("上一练习a.png"))
        End If
    End Sub

    Private Sub PicBTback_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.BackOrNextItem(0)
    End Sub

    Private Sub PicBTback_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        BackOrNextItem(-1)
        SetIeContent()
    End Sub
#End Region

    ''' <summary>
    ''' Any exception while showing the brief is reported as a missing introduction, and the dialog
    ''' is disposed in every case.
    ''' </summary>
    Private Sub PicBThelp_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim myTrainBrief As New TrainBrief

        Try
            myTrainBrief.ShowDialog(Me)

        Catch ex As Exception
            MsgBox("该模块没有训练介绍！")
        Finally
            myTrainBrief.Dispose()
        End Try
    End Sub

    Private Sub PicBTmin_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        PicBTmin.Image = New Bitmap(GetEmbeddedResource("最小化b.png"))
    End Sub

    ''' <summary>
    ''' The window is hidden by shrinking it rather than by minimizing it. `MinimumSize` is cleared
    ''' first because WinForms will not let `Size` go below it.
    ''' </summary>
    Private Sub PicBTmin_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        PicBTmin.Image = New Bitmap(GetEmbeddedResource("最小化a.png"))
        Me.MinimumSize = New Size(0, 0)
        Me.Size = New Size(0, 0)
        Me.SendToBack()
    End Sub

    Private Sub PicBTmin_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        PicBTmin.Image = New Bitmap(GetEmbeddedResource("最小化a.png"))
    End Sub

    Private Sub PicBTclose_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        PicBTclose.Image = New Bitmap(GetEmbeddedResource("退出b.png"))
    End Sub

    ''' <summary>
    ''' Closing acts on mouse-down, not on click. It saves the settings, shows the main reading form
    ''' again and disposes this window.
    ''' </summary>
    Private Sub PicBTclose_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        PicBTclose.Image = New Bitmap(GetEmbeddedResource("退出a.png"))
        ClickOk()
        g_ReadMainForm.Show()
        Me.Dispose()
    End Sub

    Private Sub PicBTclose_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        PicBTclose.Image = New Bitmap(GetEmbeddedResource("退出a.png"))
    End Sub

    ''' <summary>
    ''' By the time `Click` is raised, `CheckBox` has already toggled `Checked`, so the handler sees
    ''' the new mode. Choosing Cancel puts the old value back, and setting `Checked` in code does
    ''' not raise `Click` again.
    ''' </summary>
    Private Sub CBauto_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If CBauto.Checked Then
            If MessageBox.Show("您将以自动方式进行训练，系统将按以下顺序自动开展训练：" + vbCrLf + vbCrLf + "焦点移动 --> 视幅扩展 --> 速读实战 --> 水平测试。" + vbCrLf + "其中每一课程中的各个子训练单元也自动进行，您按提示操作即可！" + vbCrLf + vbCrLf + "要进入自动训练请点击""确定""，否则请""取消""。", "温馨提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1) = DialogResult.Cancel Then
                CBauto.Checked = False
            End If
        Else
            If MessageBox.Show("您将以手动方式进行训练。针对自己的弱项，请自行选择课程及其练习单元进行训练！" + vbCrLf + vbCrLf + "要进入手动训练请点击""确定""，否则请""取消""。", "温馨提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1) = DialogResult.Cancel Then
                CBauto.Checked = True
            End If
        End If
    End Sub


    Private Sub LBstatus_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim frm As DownLoadForm
        ' The download form opens only for the three listed user IDs; for anyone else the click
        ' does nothing.
        If g_UserID = "tester1" Or g_UserID = "tester2" Or g_UserID = "tester3" Then

            frm = New DownLoadForm
            frm.ShowDialog(Me)

            frm.Dispose()

        End If
    End Sub

    ''' <summary>
    ''' Shows a fixed-size sample label centred in `Panel1`; a 300×100 panel gives a location of
    ''' (80, 36). The "/" operator yields a Double, which is rounded on conversion to an Integer
    ''' coordinate.
    ''' </summary>
    Private Sub CBfont_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Label1.Size = New Size(140, 28)
        Label1.Location = New Point((Panel1.Width - Label1.Width) / 2, (Panel1.Height - Label1.Height) / 2)
        Label1.Text = "示例文字"
        Label1.Visible = True
    End Sub
End Class
