Imports System.Xml

''' <summary>
''' Test helper for the server stand-in (stubs/SpeedReadServer): writes accounts, articles and
''' questions into its data file (env TRAINING_SERVER_DATA) and points the program at it
''' (port from env TRAINING_SERVER_PORT, default 8731). The server re-reads the file at each request.
''' </summary>
Public Module ServerData
    Public ReadOnly Port As String = If(Environment.GetEnvironmentVariable("TRAINING_SERVER_PORT"), "8731")
    Public ReadOnly DataFile As String = If(Environment.GetEnvironmentVariable("TRAINING_SERVER_DATA"), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "stubs", "SpeedReadServer", "bin", "SpeedReadServer.xml"))

    ''' <summary>Empties the server's data and sets g_WebServiceURL to the stand-in.</summary>
    Public Sub Reset()
        File.WriteAllText(DataFile, "<SpeedReadServer />")
        UserInfoModule.g_WebServiceURL = "http://127.0.0.1:" & Port & "/WebService/SpeedReadService160.asmx"
    End Sub

    ''' <summary>An account at the given level; the password and the level figures are stored encrypted
    ''' as the program sends them. Needs g_SpeedLevelTabel (TestEnv.FreshDatabase).</summary>
    Public Sub AddAccount(ByVal userid As String, ByVal pwd As String, ByVal isPaid As Integer, ByVal level As Integer, ByVal dictid As Integer)
        Dim lv As DataRow = g_SpeedLevelTabel.Select("LevelID=" & level)(0)
        AddRow("Account", "UserID", userid, "UserPwd", DataProtection.DataEncryptor(pwd), "UserNameCN", userid, "UserEmail", userid & "@example.com", "IsPaid", isPaid,
               "SpeedLevel", DataProtection.DataEncryptor(level.ToString), "EyeStop", DataProtection.DataEncryptor(lv("EyeStop").ToString), "EyeJump", DataProtection.DataEncryptor(lv("EyeJump").ToString),
               "RowsNum", DataProtection.DataEncryptor(lv("RowsNum").ToString), "WordsNum", DataProtection.DataEncryptor(lv("WordsNum").ToString), "Speed", DataProtection.DataEncryptor(lv("Speed").ToString),
               "DictID", dictid, "DictName", "词库" & dictid)
    End Sub

    ''' <summary>category is 测试类, 阅读类 or 短篇类.</summary>
    Public Sub AddArticle(ByVal id As Integer, ByVal category As String, ByVal content As String, ByVal dictid As Integer)
        AddRow("Article", "ID", id, "Category", category, "Content", content, "DictID", dictid)
    End Sub

    Public Sub AddQuestion(ByVal articleid As Integer, ByVal question As String, ByVal option1 As String, ByVal option2 As String, ByVal option3 As String, ByVal option4 As String, ByVal questiontype As Integer)
        AddRow("Question", "ArticleID", articleid, "Question", question, "Option1", option1, "Option2", option2, "Option3", option3, "Option4", option4, "QuestionType", questiontype)
    End Sub

    ''' <summary>The rows the server holds in a table (Account, Article, Question, TestResult, TrainDetail, SelfArticle).</summary>
    Public Function Rows(ByVal table As String) As DataTable
        Dim ds As New DataSet
        ds.ReadXml(DataFile)
        Return If(ds.Tables(table), New DataTable(table))
    End Function

    Private Sub AddRow(ByVal table As String, ByVal ParamArray values() As Object)
        Dim doc As New XmlDocument
        doc.Load(DataFile)
        Dim row As XmlNode = doc.DocumentElement.AppendChild(doc.CreateElement(table))
        For i As Integer = 0 To values.Length - 1 Step 2
            row.AppendChild(doc.CreateElement(values(i))).InnerText = values(i + 1).ToString
        Next
        doc.Save(DataFile)
    End Sub
End Module
