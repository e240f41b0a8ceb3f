' A window for managing the user's own articles: it lists them from DataOperator.GetAllUserArticle
' in a list box, shows the selected one's title and content for editing, and adds, saves, deletes,
' imports text files and backs everything up as text files. The form's mode is kept in button
' states: BTadd and BTsave both enabled means an existing article has unsaved edits, and BTadd
' disabled means a new article is being entered; BTsave_Click and the Closing handler branch on
' these. After each change to storage, FillListData reloads the table and rebinds the list.
' Setting an index then runs LBitem_SelectedIndexChanged, which copies that row into the fields
' and sets m_SelectItemID, the ID that saves and deletes act on. Demo accounts are limited to two
' articles, 100 characters of content and no batch import.
Imports System.ComponentModel
Public Class AddArticleForm

  Public Sub New()
    MyBase.New()

    '该调用是 Windows 窗体设计器所必需的。
    InitializeComponent()

  End Sub

  ''' <summary>
  ''' The list is bound to this table and BackUp writes from it, so it is only as current as the
  ''' last FillListData call.
  ''' </summary>
  Private m_ItemInfoTable As DataTable  '所有文章信息
  ''' <summary>
  ''' Set only in LBitem_SelectedIndexChanged; SaveEditItem and the delete loop pass it to
  ''' DataOperator, so the selection must point at the right article before they run.
  ''' </summary>
  Private m_SelectItemID As Integer     '当前选定条目的ID
  Private m_CurSelectedIndex As Integer '当前选定条目的Index
  Private m_ItemType As Integer         '要求添加的条目类型
  Private m_DelItemIDs() As Integer

#Region "把自选文章的信息添加到列表框中"
  ''' <summary>
  ''' DisplayMember and ValueMember are set before DataSource so the new binding uses them at once;
  ''' rebinding can raise SelectedIndexChanged, so callers that need a given selection set
  ''' SelectedIndex afterwards.
  ''' </summary>
  Public Sub FillListData()
    Dim objDataOpr As New DataOperator
    m_ItemInfoTable = objDataOpr.GetAllUserArticle()
    With LBitem
      .DisplayMember = "Title"   '显示的字段
      .ValueMember = "ID"        '实际值的字段
      .DataSource = m_ItemInfoTable
    End With
    GBlist.Text = "自选文章：" & LBitem.Items.Count.ToString & "篇"

    ' With no articles the detail group and backup button are disabled, so nothing can be edited
    ' or exported until BTadd re-enables the group.
    If LBitem.Items.Count = 0 Then
      GBdetail.Enabled = False
      BTbackup.Enabled = False
    Else
      GBdetail.Enabled = True
      BTbackup.Enabled = True
    End If

  End Sub
#End Region

#Region "ListBox事件处理"

  '改变所选文章时，显示文章信息数到右边详细条款中
  Private Sub LBitem_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LBitem.SelectedIndexChanged
    ' An index of -1 means nothing is selected, for example after ClearSelected; the fields keep
    ' their last values and only delete is turned off.
    If LBitem.SelectedIndex = -1 Then
      BTdelete.Enabled = False
      Exit Sub
    End If

    Dim curRowArr() As DataRow
    ' The row is found by ID rather than by position; the list is bound to this same table, so the
    ' selected ID is present in it.
    curRowArr = m_ItemInfoTable.Select("ID=" & LBitem.SelectedValue.ToString)

    m_SelectItemID = curRowArr(0).Item("ID")
    ' Setting these texts raises ItemInfoChanged, which turns save on and delete off; the button
    ' states set just below overwrite that, so picking an article leaves it unedited.
    TBtitle.Text = curRowArr(0).Item("Title")
    RTBcontent.Text = curRowArr(0).Item("Content")

    BTadd.Enabled = True
    BTsave.Enabled = False
    BTdelete.Enabled = True    
    m_CurSelectedIndex = LBitem.SelectedIndex

    ' The group title shows the content length in characters, e.g. 350 characters of content gives
    ' 文章信息（350字）.
    GBdetail.Text = "文章信息（" & RTBcontent.TextLength.ToString & "字）"
    GBdetail.ForeColor = Color.Blue

  End Sub

#End Region

#Region "窗体事件处理"

  '窗体加载时，把自选文章的信息添加到列表框中
  Private Sub AddArticleForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    ' Pinning both the maximum and minimum size to the current size stops the user from resizing
    ' the window.
    Me.MaximumSize = Me.Size
    Me.MinimumSize = Me.Size
    '添加数据
    FillListData()

    '把文本框进行初始化
    BTsave.Enabled = False
    BTdelete.Enabled = False

    ' Selecting the first entry fills the detail fields through SelectedIndexChanged.
    If LBitem.Items.Count > 0 Then
      LBitem.SelectedIndex = 0
      BTdelete.Enabled = True
    End If

  End Sub

  '信息改变时，使保存按钮有效
  Private Sub ItemInfoChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBtitle.TextChanged, RTBcontent.TextChanged
    ' Any change to the title or content marks the article as unsaved; BTsave.Enabled serves as
    ' that flag for BTsave_Click and the Closing handler.
    BTsave.Enabled = True
    BTdelete.Enabled = False
    GBdetail.Text = "文章信息（" & RTBcontent.TextLength.ToString & "字）"
  End Sub

  '点击“添加文章”按钮
  Private Sub BTadd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTadd.Click
    ' Demo accounts stop at two articles; the count comes from the list, so it reflects the last
    ' FillListData.
    If UserInfoModule.IsDemo() AndAlso LBitem.Items.Count >= 2 Then
      MessageBox.Show("抱歉，DEMO试用帐号最多只能添加两篇自选文章！", "温馨提示", MessageBoxButtons.OK, MessageBoxIcon.Warning)
      Exit Sub
    End If

    ' Clearing the boxes raises ItemInfoChanged. Disabling BTadd below is what later tells
    ' BTsave_Click and the Closing handler that a new article is being entered.
    TBtitle.Text = ""
    RTBcontent.Text = ""
    GBdetail.Text = "添加新文章"
    GBdetail.ForeColor = Color.Red
    GBdetail.Enabled = True

    BTadd.Enabled = False
    BTsave.Enabled = True
    BTdelete.Enabled = False

    TBtitle.Focus()

  End Sub

  '点击“保存”按钮，或者是已经输入信息后点击“添加文章”
  Private Sub BTsave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTsave.Click
    If Not ValidateInput() Then Exit Sub

    ' Mid is 1-based, so Mid(text, 1, 100) keeps the first 100 characters and drops the rest
    ' before saving.
    If UserInfoModule.IsDemo() AndAlso RTBcontent.TextLength > 100 Then
      MessageBox.Show("DEMO试用帐号能添加的文字最多为100字，超出部分将被自动删除！", "温馨提示", MessageBoxButtons.OK, MessageBoxIcon.Warning)
      RTBcontent.Text = Mid(RTBcontent.Text, 1, 100)
    End If


    Dim bSuccess As Boolean
    bSuccess = False

    ' BTadd enabled means an existing article is being edited; disabled means the fields hold a
    ' new one started by BTadd_Click.
    If BTadd.Enabled Then
      If SaveEditItem() Then
        bSuccess = True
      End If
    Else
      If AddNewItem() Then
        bSuccess = True
      End If
    End If

    ' On failure the buttons stay as they are, so the user can correct the text and press save
    ' again.
    If bSuccess Then
      BTsave.Enabled = False
      BTdelete.Enabled = True
      BTadd.Enabled = True
    End If

  End Sub

  '检查是否输入了有效的文本
  Private Function ValidateInput() As Boolean
    ' Trim makes whitespace-only input count as empty; focus moves to the box that failed so the
    ' user can fix it.
    If TBtitle.Text.Trim.Length = 0 Then
      MessageBox.Show("文章标题不能为空！", "温馨提示", MessageBoxButtons.OK, MessageBoxIcon.Error)
      TBtitle.Focus()
      Return False
    ElseIf RTBcontent.Text.Trim.Length = 0 Then
      MessageBox.Show("文章内容不能为空！", "温馨提示", MessageBoxButtons.OK, MessageBoxIcon.Error)
      RTBcontent.Focus()
      Return False
    End If

    Return True
  End Function

#End Region

#Region "添加文章"

  Private Function AddNewItem() As Boolean
    Dim objDataOpr As New DataOperator

    ' Title and content are stored trimmed, matching the check in ValidateInput.
    If Not objDataOpr.SaveNewUserArticle(TBtitle.Text.Trim, RTBcontent.Text.Trim) Then
      MessageBox.Show("保存失败，请重试！", "温馨提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
      TBtitle.Focus() : TBtitle.SelectAll()
      Return False
    Else
      ' ClearSelected drops any leftover multi-selection. Selecting the last entry then refills
      ' the fields through SelectedIndexChanged and resets the buttons to the unedited state.
      FillListData()
      LBitem.ClearSelected()
      LBitem.SelectedIndex = LBitem.Items.Count - 1
    End If

    Return True
  End Function

  Private Function SaveEditItem() As Boolean
    Dim objDataOpr As New DataOperator

    If Not objDataOpr.SaveEditUserArticle(m_SelectItemID, TBtitle.Text.Trim, RTBcontent.Text.Trim) Then
      MessageBox.Show("保存失败，请重新保存！", "温馨提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
      TBtitle.Focus() : TBtitle.SelectAll()
      Return False
    Else
      ' FillListData rebinds the list, whose SelectedIndexChanged overwrites m_CurSelectedIndex,
      ' so the index is kept first. Reselecting reloads the fields through SelectedIndexChanged and
      ' resets the buttons to the unedited state.
      Dim curIndex As Integer = m_CurSelectedIndex
      FillListData()
      LBitem.SelectedIndex = curIndex
    End If

    Return True
  End Function

#End Region

#Region "删除文章"

  ''' <summary>
  ''' SelectedIndices is copied into an array first because the loop changes the selection. For each
  ''' saved index the selection is narrowed to that one item, so SelectedIndexChanged sets
  ''' m_SelectItemID, which DeleteUserArticle then uses. The list is not rebound until after the
  ''' loop, so the saved indices still point at the same rows; e.g. with entries 1 and 3 selected,
  ''' the ID at 1 is deleted, then the ID at 3.
  ''' </summary>
  Private Sub BTdelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTdelete.Click
    Dim objDataOpr As New DataOperator

    Dim selectedArr() As Integer    '用来存储ListBox中要删除.选定的文章列表
    Dim i As Integer
    For i = 0 To LBitem.SelectedIndices.Count - 1
      ReDim Preserve selectedArr(i)
      selectedArr(i) = LBitem.SelectedIndices(i)
    Next
    ' The default button is the second one, No, so pressing Enter does not delete.
    If MessageBox.Show("您将删除 " & selectedArr.Length.ToString & " 篇自选文章，确定吗？", "温馨提示", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
      With LBitem
        For i = 0 To selectedArr.Length - 1
          .ClearSelected()                 '把所有选定删除
          .SetSelected(0, False)           '把第一个记录设定为选定的记录（删除后可以向上或者向下维持随后选定状态）       
          .SelectedIndex = selectedArr(i)  '因为该访问设置了SelectedIndices，从而引发SelectedIndiex_Changed事件，所以以上两步操作已经将SelectedIndices从选定改变为指定（意味着没有选定） 
          ' The first failed delete stops the loop; articles already deleted stay deleted, and the
          ' list is reloaded below either way.
          If Not objDataOpr.DeleteUserArticle(m_SelectItemID) Then
            MessageBox.Show("删除失败！", "温馨提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit For
          End If
        Next
      End With
      FillListData()
      ' Clearing the boxes when no articles remain raises ItemInfoChanged, so save is switched
      ' back off afterwards.
      If LBitem.Items.Count > 0 Then
        LBitem.SelectedIndex = 0
      Else
        TBtitle.Text = ""
        RTBcontent.Text = ""
        BTsave.Enabled = False
      End If
    End If

  End Sub

#End Region

#Region "关闭窗体，检查BTsave的状态"
  Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
    Me.Close()
  End Sub

  'if editing data has changed, but did not be saved, the Form will not be closed
  Private Sub AddArticleForm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
    ' Closing starts cancelled and is allowed only when the user declines to save, the save
    ' succeeds, or nothing is pending; a failed validation or save keeps the window open.
    e.Cancel = True
    If BTadd.Enabled And BTsave.Enabled Then '编辑现有文章
      If MessageBox.Show("是否保存对文章的修改？", "温馨提示", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
        If ValidateInput() AndAlso SaveEditItem() Then
          e.Cancel = False
        End If
      Else
        e.Cancel = False
      End If
    ElseIf Not BTadd.Enabled Then '添加新文章
      If MessageBox.Show("是否保存这篇新的文章？", "温馨提示", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
        If ValidateInput() AndAlso AddNewItem() Then
          e.Cancel = False
        End If
      Else
        e.Cancel = False
      End If
    Else
      e.Cancel = False
    End If
  End Sub

#End Region

#Region "导入导出文章"

  '备份所有文章
  Private Sub BTbackup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTbackup.Click
    BackUp()
  End Sub

  '批量导入文章
  Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
    If UserInfoModule.IsDemo() Then
      MessageBox.Show("抱歉，DEMO试用帐号不能使用该操作！请使用""添加文章""操作。", "功能受限", MessageBoxButtons.OK, MessageBoxIcon.Error)
      Exit Sub
    End If

    ImportTxt()
  End Sub

#Region "批量导入文章"
  ''' <summary>
  ''' Each chosen file becomes one article titled by its file name, or, with a split size, several
  ''' articles of at most that many characters titled name_1, name_2 and so on. Files are read with
  ''' the system default ANSI encoding. k counts the articles created and drives the final message.
  ''' </summary>
  Private Sub ImportTxt()
    Try
      With OpenFileDialog1
        .FileName = ""
        If .ShowDialog(Me) = DialogResult.OK AndAlso .FileNames.Length > 0 Then
          Dim fileName As String, allName As String
          ' Sizes from 1 to 199 are rejected; zero or less, or a size not smaller than a file's
          ' length, imports that file whole.
          Dim iSplitSize As Long = AskSplitSize()
          If iSplitSize > 0 And iSplitSize < 200 Then
            MessageBox.Show("拆分字数应当大于200！拆分失败！", "温馨提示", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
          End If

          Dim k As Integer = 0
          For Each allName In .FileNames
            ' The path is cut after the last backslash or slash, then the last four characters are
            ' dropped, e.g. C:\docs\notes.txt gives notes.
            fileName = allName.Remove(0, allName.LastIndexOfAny("\/") + 1)         '获取文件名
            fileName = Mid(fileName, 1, fileName.Length - 4)        '删除后缀 xxx.txt
            k += 1
            Dim objFileStream As New System.IO.StreamReader(allName, System.Text.Encoding.Default)
            Dim fileText As String = objFileStream.ReadToEnd
            objFileStream.Close()

            Dim tempIndex As Long
            If iSplitSize > 0 AndAlso iSplitSize < fileText.Length Then
              tempIndex = 1
              Dim i As Integer = 0
              ' k was already counted once for this file; it is taken back here so the loop counts
              ' each piece instead.
              k = k - 1
              ' tempIndex is a 1-based Mid position. Example: size 500 and 1200 characters give
              ' pieces starting at 1, 501 and 1001 with lengths 500, 500 and 200, titled notes_1
              ' to notes_3, and k rises by 3.
              While tempIndex < fileText.Length
                i += 1
                k += 1
                Dim substring As String = Mid(fileText, tempIndex, iSplitSize)
                tempIndex += iSplitSize
                Dim objDataOpr As New DataOperator
                ' A failed save stops the whole import; articles saved so far remain, and the list
                ' is reloaded to show them.
                If Not objDataOpr.SaveNewUserArticle(fileName & "_" & i.ToString, substring) Then
                  MessageBox.Show("文章导入失败！请重新导入！", "温馨提示", MessageBoxButtons.OK, MessageBoxIcon.Error)
                  FillListData()
                  Exit Sub
                End If
              End While
            Else
              Dim objDataOpr As New DataOperator
              If Not objDataOpr.SaveNewUserArticle(fileName, fileText) Then
                MessageBox.Show("文章导入失败！请重新导入！", "温馨提示", MessageBoxButtons.OK, MessageBoxIcon.Error)
                FillListData()
                Exit Sub
              End If
            End If
          Next

          ' k equals the file count only when no file was split, so the message then gives the
          ' file count alone; otherwise it also reports the number of pieces.
          If k = .FileNames.Length Then
            MessageBox.Show("成功导入了 " & .FileNames.Length.ToString & " 篇文章！", "温馨提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
          Else
            MessageBox.Show("成功导入了 " & .FileNames.Length.ToString & " 篇文章！" & "它们被拆分为 " & k.ToString & " 篇。", "温馨提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
          End If
        End If

        FillListData()
      End With
    Catch ex As Exception
      MessageBox.Show("文章导入失败！" & ex.Message, "温馨提示", MessageBoxButtons.OK, MessageBoxIcon.Error)
      FillListData()
    End Try
  End Sub

  ''' <summary>
  ''' SplitArticleForm is shown modally, and its GetSplitSize is read after it closes.
  ''' </summary>
  Private Function AskSplitSize() As Long
    Dim dlg As New SplitArticleForm
    dlg.ShowDialog(Me)
    Return dlg.GetSplitSize
  End Function

  ''' <summary>
  ''' Each file is opened as a FileStream, its first four bytes choose between Unicode and the
  ''' default encoding, and its text is saved as one article; exceptions are caught and nothing is
  ''' shown.
  ''' </summary>
  Private Sub ImportTxt2()
    Try
      With OpenFileDialog1
        .FileName = ""
        If .ShowDialog(Me) = DialogResult.OK AndAlso .FileNames.Length > 0 Then
          Dim fileName As String, allName As String
          For Each allName In .FileNames
            fileName = allName.Remove(0, allName.LastIndexOf("\") + 1)
            fileName = Mid(fileName, 1, fileName.Length - 4)

            Dim objFileStream As New System.IO.FileStream(allName, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read)
            Dim firstByteArr(3) As Byte
            objFileStream.Read(firstByteArr, 0, 4)      '获取前4个字节
            Dim objEncoding As System.Text.Encoding
            If (firstByteArr(0) = 239 And firstByteArr(1) = 187 And firstByteArr(2) = 191) Or _
             (firstByteArr(0) = 255 And firstByteArr(1) = 254) Or _
             (firstByteArr(0) = 254 And firstByteArr(1) = 255) Or _
             (firstByteArr(0) = 0 And firstByteArr(1) = 0 And firstByteArr(2) = 254 And firstByteArr(3) = 255) Then
              objEncoding = System.Text.Encoding.Unicode
            Else
              objEncoding = System.Text.Encoding.Default
            End If
            Dim objStreamReader As New System.IO.StreamReader(objFileStream, objEncoding)
            Dim fileText As String = objStreamReader.ReadToEnd
            objStreamReader.Close()

            Dim objDataOpr As New DataOperator
            If Not objDataOpr.SaveNewUserArticle(fileName, fileText) Then
              MessageBox.Show("文章导入失败！请重新导入！", "温馨提示", MessageBoxButtons.OK, MessageBoxIcon.Error)
              Exit For
            End If
          Next
        End If

        FillListData()
      End With
    Catch ex As Exception
    End Try
  End Sub

  '采用把文件全部读出的方式，比较好
  Private Sub ImportTxt0()
    Try
      With OpenFileDialog1
        .FileName = ""
        If .ShowDialog(Me) = DialogResult.OK AndAlso .FileNames.Length > 0 Then
          Dim fileName As String, allName As String
          Dim fileText As String
          For Each allName In .FileNames
            Dim objFileStream As System.IO.FileStream
            fileName = allName.Remove(0, allName.LastIndexOf("\") + 1)
            fileName = Mid(fileName, 1, fileName.Length - 4)
            objFileStream = System.IO.File.OpenRead(allName)

            Dim objByteArr(1024) As Byte
            Dim objUTF8Encoding As New System.Text.UTF8Encoding(True)
            While objFileStream.Read(objByteArr, 0, objByteArr.Length) > 0       '分批次，每次接受1024字节，不断读取，直到读完为止
              fileText += objUTF8Encoding.GetString(objByteArr)              '每次把objByteArr转换为字符串
            End While
            objFileStream.Close()

            Dim objDataOpr As New DataOperator
            If Not objDataOpr.SaveNewUserArticle(fileName, fileText) Then
              MessageBox.Show("文章导入失败！请重新导入！", "温馨提示", MessageBoxButtons.OK, MessageBoxIcon.Error)
              Exit For
            End If

          Next

        End If

        FillListData()
      End With
    Catch ex As Exception
    End Try
  End Sub

#End Region


#Region "备份所有自选文章到TXT"
  ''' <summary>
  ''' Each row of m_ItemInfoTable is written to its own .txt file in the chosen folder; cancelling
  ''' the folder dialog or answering No returns before anything is written.
  ''' </summary>
  Private Sub BackUp()

    Try

      If FolderBrowserDialog1.ShowDialog(Me) <> DialogResult.OK Then Return

      Dim strFolderName As String = FolderBrowserDialog1.SelectedPath
      If MessageBox.Show("您将把文章备份到以下目录中：" & ControlChars.NewLine & ControlChars.NewLine _
           & strFolderName & ControlChars.NewLine _
           & ControlChars.NewLine & "确定备份吗？", "温馨提示", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then Return

      Dim fileName, fullFileName As String
      Dim fileText As String
      Dim objFileStream As System.IO.FileStream
      Dim objStreamWriter As System.IO.StreamWriter


      Dim drCurRow As DataRow
      Dim usedNames As New List(Of String)
      For Each drCurRow In m_ItemInfoTable.Rows
        ' Characters not allowed in file names become "_", and a title already used in this backup
        ' gets the article's ID added, so every article keeps a file of its own.
        fileName = drCurRow.Item("title").ToString.Trim
        For Each c As Char In System.IO.Path.GetInvalidFileNameChars()
          fileName = fileName.Replace(c, "_"c)
        Next
        ' Names are compared in upper case, so Notes and NOTES clash; e.g. a second article titled
        ' Notes with ID 7 is written as Notes_7.txt.
        If usedNames.Contains(fileName.ToUpper) Then fileName &= "_" & drCurRow.Item("ID").ToString
        usedNames.Add(fileName.ToUpper)
        fullFileName = strFolderName & "\" & fileName & ".txt"
        fileText = drCurRow.Item("content")
        ' File.Create replaces any existing file of the same name in the folder.
        objFileStream = System.IO.File.Create(fullFileName)
        ' Each article becomes one file, written in the system ANSI code page. The loop uses the
        ' table as last loaded by FillListData.
        objStreamWriter = New System.IO.StreamWriter(objFileStream, System.Text.Encoding.Default)
        Try
          objStreamWriter.Write(fileText)
        Finally
          objStreamWriter.Close()
          objFileStream.Close()
        End Try
      Next

      ' Any exception jumps to the Catch, so this message appears only after every row has been
      ' written.
      MessageBox.Show("共有 " & m_ItemInfoTable.Rows.Count.ToString & " 篇自选训练文章备份到：" & strFolderName, "温馨提示", MessageBoxButtons.OK, MessageBoxIcon.Information)

    Catch ex As Exception
      MessageBox.Show("备份文件失败，原因如下：" & ex.Message, "备份失败", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try

  End Sub

  ''' <summary>
  ''' Like BackUp, but writes each article's UTF-8 bytes directly, using the trimmed title as the
  ''' file name.
  ''' </summary>
  Private Sub BackUp1()


    Try

      If FolderBrowserDialog1.ShowDialog(Me) <> DialogResult.OK Then Return

      Dim strFolderName As String = FolderBrowserDialog1.SelectedPath
      If MessageBox.Show("您将把文章备份到以下目录中：" & ControlChars.NewLine & ControlChars.NewLine _
           & strFolderName & ControlChars.NewLine _
           & ControlChars.NewLine & "确定备份吗？", "温馨提示", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then Return

      Dim fileName, fullFileName As String
      Dim fileText As String
      Dim objFileStream As System.IO.FileStream

      Dim objUTF8Encoding As New System.Text.UTF8Encoding(True)
      Dim objByteArr() As Byte

      Dim drCurRow As DataRow
      For Each drCurRow In m_ItemInfoTable.Rows
        fullFileName = strFolderName & "\" & drCurRow.Item("title").ToString.Trim & ".txt"
        fileText = drCurRow.Item("content")
        objFileStream = System.IO.File.Create(fullFileName)

        objByteArr = objUTF8Encoding.GetBytes(fileText)
        objFileStream.Write(objByteArr, 0, objByteArr.Length)

        objFileStream.Close()
      Next

      MessageBox.Show("共有 " & m_ItemInfoTable.Rows.Count.ToString & " 篇自选训练文章备份到：" & strFolderName, "温馨提示", MessageBoxButtons.OK, MessageBoxIcon.Information)

    Catch ex As Exception
      MessageBox.Show("备份文件失败，原因如下：" & ex.Message, "备份失败", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try

  End Sub

  ''' <summary>
  ''' All articles go into one file chosen in a save dialog, whose default name includes today's
  ''' date; each article is written as its title, a line break, its content and a blank line, then
  ''' encoded as UTF-8.
  ''' </summary>
  Private Sub BackUp0()

    Try

      SaveFileDialog1.FileName = "自选文章备份（" & Format(Today(), "yyyy-MM-dd") & "）"
      If SaveFileDialog1.ShowDialog(Me) <> DialogResult.OK Then Return

      Dim strFileText As String
      Dim objFileStream As System.IO.FileStream

      Dim drCurRow As DataRow
      objFileStream = System.IO.File.Create(SaveFileDialog1.FileName)

      '文本写入方法二，UTF8Encoding
      Dim objUTF8Encoding As New System.Text.UTF8Encoding(True)
      Dim objByteArr() As Byte
      For Each drCurRow In m_ItemInfoTable.Rows
        strFileText += drCurRow.Item("title") & ControlChars.NewLine & drCurRow.Item("content") & ControlChars.NewLine & ControlChars.NewLine
      Next
      objByteArr = objUTF8Encoding.GetBytes(strFileText)
      objFileStream.Write(objByteArr, 0, objByteArr.Length)
      objFileStream.Close()

      MessageBox.Show("自选训练文章已经成功备份到：" & SaveFileDialog1.FileName, "备份成功", MessageBoxButtons.OK, MessageBoxIcon.Information)

    Catch ex As Exception
      MessageBox.Show("备份文件失败，原因如下：" & ex.Message, "备份失败", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try

  End Sub

#End Region

#End Region

  ''' <summary>
  ''' Shows help text describing each button of this window.
  ''' </summary>
  Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
    Dim strInfo As String = "提示：" & ControlChars.NewLine & ControlChars.NewLine & "自选训练文章可用于""超级速读训练""，除""水平测试""以外的其它训练课程中。在将来的软件新版本升级安装后，这些文章可能会被清除，请留好备份。" & ControlChars.NewLine & ControlChars.NewLine
    strInfo += "操作说明：" & ControlChars.NewLine & ControlChars.NewLine & "【添加文章】：把需要的文字进行拷贝（Ctrl+C），将文章标题和内容粘贴（Ctrl+V）到相应输入框，然后保存，以此逐篇添加文章；" & ControlChars.NewLine & ControlChars.NewLine
    strInfo += "【保存】：添加新的文章或者修改已有文章后，对其进行保存；" & ControlChars.NewLine & ControlChars.NewLine
    strInfo += "【删除】：在""自选文章""列表中选中要删除的文章（按住Ctrl键可以多选、按住Shift键可以批量选择、按住鼠标左键拖动也可以批量选择），进行删除；" & ControlChars.NewLine & ControlChars.NewLine
    strInfo += "【批量导入文章】：首先把需要的文章整理为一个或者多个文本文件（记事本txt格式），再通过此操作批量导入，默认时每个文本文件将被导入为一篇文章，导入时也可以指定字数，系统按字数自动拆分文章；" & ControlChars.NewLine & ControlChars.NewLine
    strInfo += "【备份所有文章】：把所有自选训练文章全部导出到硬盘进行备份，每篇文章将被导出为一个文本文件。"

    MessageBox.Show(strInfo, "操作说明", MessageBoxButtons.OK, MessageBoxIcon.Information)
  End Sub

  Private Sub AddArticleForm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
    ' The window stays above others only while it is active; Deactivate clears TopMost again when
    ' another window takes focus.
    Me.TopMost = True
  End Sub

  Private Sub AddArticleForm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
    Me.TopMost = False
  End Sub
End Class
