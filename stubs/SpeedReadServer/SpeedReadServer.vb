' 替身：代替厂商的SOAP服务器 SpeedReadService160（帐号、收费和课件服务器，无法获得），供程序和测试在本机使用。
' 启动：mono bin/SpeedReadServer.exe PORT [DATAFILE]
' 以HttpListener监听 http://*:PORT/（较窄的前缀会拒绝经代理转来的请求），读取代理类
' src/WebServiceHost/SpeedReadService160.vb 发出的SOAP 1.1请求（document/literal wrapped），
' 按代理要求的元素名应答（<操作Response><操作Result>及ByRef参数）；DataSet以内联架构加diffgram传送；失败时应答SOAP Fault。
' 数据：一个XML DataSet文件（第二个参数，默认为exe旁的SpeedReadServer.xml），每次请求时重新读取，改动后写回。
' 表Account、Article、Question由测试写入；收到的TestResult、TrainDetail和SelfArticle也保存在其中。
' 表Sent记录已发给各帐号的文章ID：DownLoadArticle重发全部并重新记录，ReceiveUpLoadData只发未发过的。
' 密码和级别数据按DataProtection.DataEncryptor的结果原样保存和比较。IsPaid缺省时补为0，替身从不改为其它值。
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Xml

Module SpeedReadServer
    Private Const m_NS As String = "http://tempuri.org/WebService/SpeedReadService160"
    Private Const m_SoapNS As String = "http://schemas.xmlsoap.org/soap/envelope/"
    Private m_DataFile As String

    Sub Main(ByVal args() As String)
        m_DataFile = If(args.Length > 1, args(1), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SpeedReadServer.xml"))
        Dim listener As New HttpListener
        listener.Prefixes.Add("http://*:" & args(0) & "/")
        listener.Start()
        Console.WriteLine("SpeedReadServer：端口 " & args(0) & "，数据文件 " & m_DataFile)
        Do
            Dim ctx As HttpListenerContext = listener.GetContext()
            Dim tmpAnswer As Byte()
            Try
                Dim req As New XmlDocument
                req.Load(ctx.Request.InputStream)
                Dim op As XmlElement = req.GetElementsByTagName("Body", m_SoapNS)(0).FirstChild
                Dim results() As Object = DoOperation(op)
                tmpAnswer = Envelope(Sub(w)
                                         w.WriteStartElement(op.LocalName & "Response", m_NS)
                                         For i As Integer = 0 To results.Length - 1 Step 2
                                             w.WriteStartElement(results(i), m_NS)
                                             If TypeOf results(i + 1) Is DataSet Then
                                                 results(i + 1).WriteXmlSchema(w)
                                                 results(i + 1).WriteXml(w, XmlWriteMode.DiffGram)
                                             Else
                                                 w.WriteString(results(i + 1).ToString)
                                             End If
                                             w.WriteEndElement()
                                         Next
                                     End Sub)
            Catch ex As Exception
                Console.WriteLine("SpeedReadServer：" & ex.Message)
                ctx.Response.StatusCode = 500
                tmpAnswer = Envelope(Sub(w)
                                         w.WriteStartElement("soap", "Fault", m_SoapNS)
                                         w.WriteElementString("faultcode", "soap:Server")
                                         w.WriteElementString("faultstring", ex.Message)
                                         w.WriteElementString("detail", "")
                                     End Sub)
            End Try
            ctx.Response.ContentType = "text/xml; charset=utf-8"
            ctx.Response.OutputStream.Write(tmpAnswer, 0, tmpAnswer.Length)
            ctx.Response.Close()
        Loop
    End Sub

    ''' <summary>执行一个操作，返回应答元素名和值的交替数组</summary>
    Private Function DoOperation(ByVal op As XmlElement) As Object()
        Dim data As DataSet = LoadData()
        Dim userid As String = Arg(op, "userid")
        Dim accountFilter As String = "UserID=" & Quote(userid) & " AND UserPwd=" & Quote(Arg(op, "userpwd"))
        Select Case op.LocalName
            Case "CheckUserAccountIsExisted"
                Return {"CheckUserAccountIsExistedResult", Pick(New DataSet, data.Tables("Account"), accountFilter, "Account")}
            Case "CheckAndGetDictInfo"
                Return {"CheckAndGetDictInfoResult", Pick(New DataSet, data.Tables("Account"), accountFilter, "Account", "DictID", "DictName")}
            Case "DownLoadArticle"
                For Each r As DataRow In data.Tables("Sent").Select("UserID=" & Quote(userid))
                    r.Delete()
                Next
                Return {"DownLoadArticleResult", Articles(data, op)}
            Case "ReceiveUpLoadData"
                Dim rds As DataSet = ReadDataSet(op("trainresultds", m_NS))
                Dim tmpSum As Double = 0
                For Each r As DataRow In rds.Tables("TestResult").Rows
                    tmpSum += Val(r("TestScore").ToString)
                Next
                Dim newlevel As Integer = CInt(Arg(op, "speedlevel"))
                If tmpSum / rds.Tables("TestResult").Rows.Count >= 60 Then newlevel += 1
                data.Merge(rds, False, MissingSchemaAction.Add)
                Return {"ReceiveUpLoadDataResult", Articles(data, op), "newlevel", Math.Min(newlevel, 63), "newversion", "", "sysmessage", "", "fbturl", ""}
            Case "UpdateServerLevel"
                For Each r As DataRow In data.Tables("Account").Select("UserID=" & Quote(userid))
                    For Each c As String In {"SpeedLevel", "EyeStop", "EyeJump", "RowsNum", "WordsNum", "Speed"}
                        r(c) = Arg(op, c.ToLower)
                    Next
                Next
                SaveData(data)
                Return {}
            Case "SelfArticleIsOn"
                Return {"SelfArticleIsOnResult", "true"}
            Case "ReceiveSelfArticle"
                Dim tmpCount As Integer = data.Tables("SelfArticle").Rows.Count
                For Each t As DataTable In ReadDataSet(op("articleDS", m_NS)).Tables
                    For Each r As DataRow In t.Rows
                        data.Tables("SelfArticle").Rows.Add(userid, r("Title"), r("Content"))
                    Next
                Next
                SaveData(data)
                Return {"ReceiveSelfArticleResult", XmlConvert.ToString(data.Tables("SelfArticle").Rows.Count > tmpCount)}
            Case "mytest"
                Return {"mytestResult", "SpeedReadServer " & Now.ToString("yyyy-MM-dd HH:mm:ss")}
        End Select
        Throw New NotSupportedException("不支持的操作：" & op.LocalName)
    End Function

    ''' <summary>该词库（DictID）的测试、阅读和短篇文章（去掉已用过和已发给该帐号的ID）及测试文章的试题；所发的ID记入Sent并保存</summary>
    Private Function Articles(ByVal data As DataSet, ByVal op As XmlElement) As DataSet
        Dim ds As New DataSet
        Dim tmpNames() As String = {"TestArticle", "ReadArticle", "ShortArticle"}
        Dim tmpCategory() As String = {"测试类", "阅读类", "短篇类"}
        Dim tmpUsed() As String = {Arg(op, "usedtestid"), Arg(op, "usedreadid"), Arg(op, "usedshortid")}
        Dim tmpSent As String = ""
        For Each r As DataRow In data.Tables("Sent").Select("UserID=" & Quote(Arg(op, "userid")))
            tmpSent &= "," & r("ArticleID")
        Next
        For i As Integer = 0 To 2
            Pick(ds, data.Tables("Article"), "DictID=" & Arg(op, "dictid") & " AND Category='" & tmpCategory(i) & "' AND ID NOT IN (-1" & tmpSent & If(tmpUsed(i) = "", "", "," & tmpUsed(i)) & ")", tmpNames(i), "ID", "Category", "Content")
            For Each r As DataRow In ds.Tables(tmpNames(i)).Rows
                data.Tables("Sent").Rows.Add(Arg(op, "userid"), r("ID"))
            Next
        Next
        SaveData(data)
        Dim tmpIDs As String = ""
        For Each r As DataRow In ds.Tables("TestArticle").Rows
            tmpIDs &= "," & r("ID")
        Next
        Return Pick(ds, data.Tables("Question"), "ArticleID IN (-1" & tmpIDs & ")", "Questions", "ArticleID", "Question", "Option1", "Option2", "Option3", "Option4", "QuestionType")
    End Function

    ''' <summary>把表中符合条件的行（指定的列）作为名为name的表加入ds</summary>
    Private Function Pick(ByVal ds As DataSet, ByVal table As DataTable, ByVal filter As String, ByVal name As String, ByVal ParamArray columns() As String) As DataSet
        ds.Tables.Add(New DataView(table, filter, "", DataViewRowState.CurrentRows).ToTable(name, False, columns))
        Return ds
    End Function

    Private Function ReadDataSet(ByVal e As XmlElement) As DataSet
        Dim ds As New DataSet
        ds.ReadXmlSchema(New XmlNodeReader(e("schema", "http://www.w3.org/2001/XMLSchema")))
        ds.ReadXml(New XmlNodeReader(e("diffgram", "urn:schemas-microsoft-com:xml-diffgram-v1")), XmlReadMode.DiffGram)
        Return ds
    End Function

    Private Function Arg(ByVal op As XmlElement, ByVal name As String) As String
        Return If(op(name, m_NS) Is Nothing, "", op(name, m_NS).InnerText)
    End Function

    Private Function Quote(ByVal text As String) As String
        Return "'" & text.Replace("'", "''") & "'"
    End Function

    Private Function Envelope(ByVal body As Action(Of XmlWriter)) As Byte()
        Dim ms As New MemoryStream
        Dim w As XmlWriter = XmlWriter.Create(ms, New XmlWriterSettings With {.Encoding = New UTF8Encoding(False)})
        w.WriteStartElement("soap", "Envelope", m_SoapNS)
        w.WriteStartElement("soap", "Body", m_SoapNS)
        body(w)
        w.WriteEndDocument()
        w.Flush()
        Return ms.ToArray()
    End Function

    Private Function LoadData() As DataSet
        Dim ds As New DataSet("SpeedReadServer")
        AddTable(ds, "Account", "UserID,UserPwd,UserNameCN,UserEmail,IsPaid#,SpeedLevel,EyeStop,EyeJump,RowsNum,WordsNum,Speed,DictID#,DictName")
        AddTable(ds, "Article", "ID#,Category,Content,DictID#")
        AddTable(ds, "Question", "ArticleID#,Question,Option1,Option2,Option3,Option4,QuestionType#")
        AddTable(ds, "SelfArticle", "UserID,Title,Content")
        AddTable(ds, "Sent", "UserID,ArticleID#")
        If File.Exists(m_DataFile) Then ds.ReadXml(m_DataFile)
        For Each r As DataRow In ds.Tables("Account").Select("IsPaid IS NULL")
            r("IsPaid") = 0
        Next
        Return ds
    End Function

    ''' <summary>列名以#结尾的是整数列</summary>
    Private Sub AddTable(ByVal ds As DataSet, ByVal name As String, ByVal columns As String)
        Dim t As DataTable = ds.Tables.Add(name)
        For Each c As String In columns.Split(","c)
            If c.EndsWith("#") Then t.Columns.Add(c.TrimEnd("#"c), GetType(Integer)) Else t.Columns.Add(c)
        Next
    End Sub

    Private Sub SaveData(ByVal data As DataSet)
        data.WriteXml(m_DataFile, XmlWriteMode.WriteSchema)
    End Sub
End Module
