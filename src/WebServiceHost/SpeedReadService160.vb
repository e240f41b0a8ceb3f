Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WebServiceHost

    ''' <summary>
    ''' Client proxy for the SpeedReadService160 SOAP endpoint. Each operation has a blocking call
    ''' and a Begin/End pair. The End call takes the IAsyncResult from Begin and returns the result
    ''' or throws the server's fault. Parameter names and order must match the service, because the
    ''' wrapped document style serializes them by name in this order.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="SpeedReadService160Soap", [Namespace]:="http://tempuri.org/WebService/SpeedReadService160")>  _
    Public Class SpeedReadService160
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        Public Sub New()
            ' The base constructor sets up the SOAP client defaults first; Url is then overwritten
            ' below, so nothing sent before this point uses the inherited value.
            MyBase.New

            ' The endpoint comes from the appSettings key named after this class. Without that key
            ' the proxy targets a localhost address, so every deployment needs the setting.
            Dim urlSetting As String = System.Configuration.ConfigurationSettings.AppSettings("Training.WebServiceHost.SpeedReadService160")

            ' Is binds tighter than Not, so the test reads Not (urlSetting Is Nothing). A key that
            ' is present but empty still takes this branch rather than the fallback.
            If (Not (urlSetting) Is Nothing) Then
                ' The configured text becomes the endpoint as is, with no check that it is a
                ' well-formed address; a bad value only fails when the first call is made.
                Me.Url = String.Concat(urlSetting, "")
            Else
                ' Callers can still point an instance elsewhere by assigning the inherited Url
                ' property after construction and before any call, since every Invoke and
                ' BeginInvoke reads it at call time.
                Me.Url = "http://localhost/WebService/SpeedReadService160.asmx"
            End If
        End Sub

        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WebService/SpeedReadService160/ReceiveUpLoadData", RequestNamespace:="http://tempuri.org/WebService/SpeedReadService160", ResponseNamespace:="http://tempuri.org/WebService/SpeedReadService160", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ReceiveUpLoadData(ByVal userid As String, ByVal trainresultds As System.Data.DataSet, ByVal usedshortid As String, ByVal usedreadid As String, ByVal usedtestid As String, ByVal speedlevel As Integer, ByRef newlevel As Integer, ByRef newversion As String, ByRef sysmessage As String, ByVal dictid As Integer, ByRef fbturl As String) As System.Data.DataSet
            ' ByRef values are also sent to the service as inputs. The reply array holds the
            ' return value at index 0, then each ByRef parameter in declaration order. Reordering
            ' those parameters shifts every index read below.
            Dim results() As Object = Me.Invoke("ReceiveUpLoadData", New Object() {userid, trainresultds, usedshortid, usedreadid, usedtestid, speedlevel, newlevel, newversion, sysmessage, dictid, fbturl})
            ' If Invoke throws, none of these assignments run and the caller's newlevel,
            ' newversion, sysmessage and fbturl keep the values they had. For example, a reply of
            ' {ds, 5, "abc", "ok", "u"} sets newlevel to 5, newversion to "abc", sysmessage to
            ' "ok" and fbturl to "u", and returns ds.
            newlevel = CType(results(1), Integer)
            newversion = CType(results(2), String)
            sysmessage = CType(results(3), String)
            fbturl = CType(results(4), String)
            ' The DataSet is cast by reference, so a reply with no DataSet comes back as Nothing
            ' and callers must check for it before reading tables.
            Return CType(results(0), System.Data.DataSet)
        End Function

        '''<remarks/>
        Public Function BeginReceiveUpLoadData(ByVal userid As String, ByVal trainresultds As System.Data.DataSet, ByVal usedshortid As String, ByVal usedreadid As String, ByVal usedtestid As String, ByVal speedlevel As Integer, ByVal newlevel As Integer, ByVal newversion As String, ByVal sysmessage As String, ByVal dictid As Integer, ByVal fbturl As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The out values are taken ByVal here because they only come back through
            ' EndReceiveUpLoadData.
            Return Me.BeginInvoke("ReceiveUpLoadData", New Object() {userid, trainresultds, usedshortid, usedreadid, usedtestid, speedlevel, newlevel, newversion, sysmessage, dictid, fbturl}, callback, asyncState)
        End Function

        '''<remarks/>
        Public Function EndReceiveUpLoadData(ByVal asyncResult As System.IAsyncResult, ByRef newlevel As Integer, ByRef newversion As String, ByRef sysmessage As String, ByRef fbturl As String) As System.Data.DataSet
            ' Same layout as the blocking call: index 0 is the DataSet, indexes 1 to 4 are
            ' newlevel, newversion, sysmessage and fbturl.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' EndInvoke rethrows any fault or transport error from the request here, before these
            ' assignments, so on failure the ByRef variables passed to this call are left
            ' untouched.
            newlevel = CType(results(1), Integer)
            newversion = CType(results(2), String)
            sysmessage = CType(results(3), String)
            fbturl = CType(results(4), String)
            ' Each IAsyncResult from BeginReceiveUpLoadData should be passed to this method once;
            ' its outputs are read only from that request's reply array.
            Return CType(results(0), System.Data.DataSet)
        End Function

        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WebService/SpeedReadService160/CheckUserAccountIsExisted", RequestNamespace:="http://tempuri.org/WebService/SpeedReadService160", ResponseNamespace:="http://tempuri.org/WebService/SpeedReadService160", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckUserAccountIsExisted(ByVal userid As String, ByVal userpwd As String) As System.Data.DataSet
            ' The two values are sent as the userid and userpwd elements of the wrapped request,
            ' in this order. The DataSet reply at index 0 is the only result.
            Dim results() As Object = Me.Invoke("CheckUserAccountIsExisted", New Object() {userid, userpwd})
            Return CType(results(0), System.Data.DataSet)
        End Function

        '''<remarks/>
        Public Function BeginCheckUserAccountIsExisted(ByVal userid As String, ByVal userpwd As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The callback runs when the reply arrives, and asyncState is handed back unchanged
            ' through the returned IAsyncResult so the caller can match replies to requests.
            Return Me.BeginInvoke("CheckUserAccountIsExisted", New Object() {userid, userpwd}, callback, asyncState)
        End Function

        '''<remarks/>
        Public Function EndCheckUserAccountIsExisted(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            ' A server fault raised for the earlier Begin call surfaces as an exception from this
            ' line, not from BeginCheckUserAccountIsExisted.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), System.Data.DataSet)
        End Function

        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WebService/SpeedReadService160/DownLoadArticle", RequestNamespace:="http://tempuri.org/WebService/SpeedReadService160", ResponseNamespace:="http://tempuri.org/WebService/SpeedReadService160", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DownLoadArticle(ByVal userid As String, ByVal usedtestid As String, ByVal usedreadid As String, ByVal usedshortid As String, ByVal dictid As Integer) As System.Data.DataSet
            ' The three id strings go in the order usedtestid, usedreadid, usedshortid, which is
            ' the reverse of their order in ReceiveUpLoadData. Callers passing arguments by
            ' position must not copy the argument list from that method.
            Dim results() As Object = Me.Invoke("DownLoadArticle", New Object() {userid, usedtestid, usedreadid, usedshortid, dictid})
            Return CType(results(0), System.Data.DataSet)
        End Function

        '''<remarks/>
        Public Function BeginDownLoadArticle(ByVal userid As String, ByVal usedtestid As String, ByVal usedreadid As String, ByVal usedshortid As String, ByVal dictid As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The argument array must list the values in the same order as DownLoadArticle,
            ' because the service serializes them by name in this order.
            Return Me.BeginInvoke("DownLoadArticle", New Object() {userid, usedtestid, usedreadid, usedshortid, dictid}, callback, asyncState)
        End Function

        '''<remarks/>
        Public Function EndDownLoadArticle(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            ' Only index 0 is read, because DownLoadArticle has no ByRef parameters and the reply
            ' holds just the DataSet.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), System.Data.DataSet)
        End Function

        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WebService/SpeedReadService160/UpdateServerLevel", RequestNamespace:="http://tempuri.org/WebService/SpeedReadService160", ResponseNamespace:="http://tempuri.org/WebService/SpeedReadService160", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub UpdateServerLevel(ByVal userid As String, ByVal speedlevel As String, ByVal eyestop As String, ByVal eyejump As String, ByVal rowsnum As String, ByVal wordsnum As String, ByVal speed As String)
            ' The operation returns nothing, so the reply array is discarded and a failure only
            ' shows up as an exception. All level figures travel as strings, not numbers.
            Me.Invoke("UpdateServerLevel", New Object() {userid, speedlevel, eyestop, eyejump, rowsnum, wordsnum, speed})
        End Sub

        '''<remarks/>
        Public Function BeginUpdateServerLevel(ByVal userid As String, ByVal speedlevel As String, ByVal eyestop As String, ByVal eyejump As String, ByVal rowsnum As String, ByVal wordsnum As String, ByVal speed As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The caller must still call EndUpdateServerLevel to observe any fault from this
            ' request.
            Return Me.BeginInvoke("UpdateServerLevel", New Object() {userid, speedlevel, eyestop, eyejump, rowsnum, wordsnum, speed}, callback, asyncState)
        End Function

        '''<remarks/>
        Public Sub EndUpdateServerLevel(ByVal asyncResult As System.IAsyncResult)
            ' The reply array is discarded as in the blocking call. This line exists to complete
            ' the request and rethrow any fault the service returned.
            Me.EndInvoke(asyncResult)
        End Sub

        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WebService/SpeedReadService160/mytest", RequestNamespace:="http://tempuri.org/WebService/SpeedReadService160", ResponseNamespace:="http://tempuri.org/WebService/SpeedReadService160", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function mytest() As String
            ' New Object(-1) {} is an empty argument array, because the operation takes no
            ' parameters.
            Dim results() As Object = Me.Invoke("mytest", New Object(-1) {})
            ' The String reply is passed through as is, so a reply without a value yields Nothing
            ' rather than an empty string.
            Return CType(results(0), String)
        End Function

        '''<remarks/>
        Public Function Beginmytest(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The empty argument array matches the parameterless blocking call; only callback and
            ' asyncState differ.
            Return Me.BeginInvoke("mytest", New Object(-1) {}, callback, asyncState)
        End Function

        '''<remarks/>
        Public Function Endmytest(ByVal asyncResult As System.IAsyncResult) As String
            ' Faults from the Beginmytest request are rethrown here, and the String at index 0 is
            ' the whole result.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), String)
        End Function

        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WebService/SpeedReadService160/CheckAndGetDictInfo", RequestNamespace:="http://tempuri.org/WebService/SpeedReadService160", ResponseNamespace:="http://tempuri.org/WebService/SpeedReadService160", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckAndGetDictInfo(ByVal userid As String, ByVal userpwd As String) As System.Data.DataSet
            ' Same request shape as CheckUserAccountIsExisted, with userid and userpwd serialized
            ' in that order, but sent as a different operation with its own SOAP action.
            Dim results() As Object = Me.Invoke("CheckAndGetDictInfo", New Object() {userid, userpwd})
            Return CType(results(0), System.Data.DataSet)
        End Function

        '''<remarks/>
        Public Function BeginCheckAndGetDictInfo(ByVal userid As String, ByVal userpwd As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("CheckAndGetDictInfo", New Object() {userid, userpwd}, callback, asyncState)
        End Function

        '''<remarks/>
        Public Function EndCheckAndGetDictInfo(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), System.Data.DataSet)
        End Function

        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WebService/SpeedReadService160/GetDictIDbyUserID", RequestNamespace:="http://tempuri.org/WebService/SpeedReadService160", ResponseNamespace:="http://tempuri.org/WebService/SpeedReadService160", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetDictIDbyUserID(ByVal userid As String, ByVal pwd As String) As Integer
            ' The second element is serialized under the name pwd, unlike the userpwd used by
            ' CheckUserAccountIsExisted and CheckAndGetDictInfo, so renaming this parameter would
            ' change the request the service receives.
            Dim results() As Object = Me.Invoke("GetDictIDbyUserID", New Object() {userid, pwd})
            ' The integer reply is unboxed from index 0, so a non-integer reply throws
            ' InvalidCastException.
            Return CType(results(0), Integer)
        End Function

        '''<remarks/>
        Public Function BeginGetDictIDbyUserID(ByVal userid As String, ByVal pwd As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The values go out in the order userid then pwd. The integer result is only available
            ' through EndGetDictIDbyUserID.
            Return Me.BeginInvoke("GetDictIDbyUserID", New Object() {userid, pwd}, callback, asyncState)
        End Function

        '''<remarks/>
        Public Function EndGetDictIDbyUserID(ByVal asyncResult As System.IAsyncResult) As Integer
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' With Option Strict Off this conversion is late bound, so a reply slot holding
            ' Nothing becomes 0 rather than throwing.
            Return CType(results(0), Integer)
        End Function

        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WebService/SpeedReadService160/UploadAndGetDictInfo", RequestNamespace:="http://tempuri.org/WebService/SpeedReadService160", ResponseNamespace:="http://tempuri.org/WebService/SpeedReadService160", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UploadAndGetDictInfo(ByVal userid As String, ByRef curdictid As Integer) As System.Data.DataSet
            ' curdictid goes to the service as input and is overwritten by the value returned at
            ' index 1. A caller's original value is not kept.
            Dim results() As Object = Me.Invoke("UploadAndGetDictInfo", New Object() {userid, curdictid})
            ' If Invoke throws, this assignment never runs and curdictid keeps the caller's value.
            ' For example, passing 3 and receiving {ds, 7} leaves curdictid at 7.
            curdictid = CType(results(1), Integer)
            Return CType(results(0), System.Data.DataSet)
        End Function

        '''<remarks/>
        Public Function BeginUploadAndGetDictInfo(ByVal userid As String, ByVal curdictid As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' curdictid is sent ByVal here because its updated value only comes back through
            ' EndUploadAndGetDictInfo.
            Return Me.BeginInvoke("UploadAndGetDictInfo", New Object() {userid, curdictid}, callback, asyncState)
        End Function

        '''<remarks/>
        Public Function EndUploadAndGetDictInfo(ByVal asyncResult As System.IAsyncResult, ByRef curdictid As Integer) As System.Data.DataSet
            ' Any fault from the request is rethrown here, so curdictid is changed only when the
            ' reply arrived successfully.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Index 1 holds the returned curdictid, matching the blocking call.
            curdictid = CType(results(1), Integer)
            ' The DataSet at index 0 is returned after curdictid is set, the same order as the
            ' blocking call.
            Return CType(results(0), System.Data.DataSet)
        End Function

        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WebService/SpeedReadService160/SelfArticleIsOn", RequestNamespace:="http://tempuri.org/WebService/SpeedReadService160", ResponseNamespace:="http://tempuri.org/WebService/SpeedReadService160", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function SelfArticleIsOn() As Boolean
            ' The service is asked on every call, and this proxy keeps no copy of the answer.
            Dim results() As Object = Me.Invoke("SelfArticleIsOn", New Object(-1) {})
            ' The Boolean is read from index 0 of the reply array, and a reply slot holding
            ' Nothing converts to False under Option Strict Off.
            Return CType(results(0), Boolean)
        End Function

        '''<remarks/>
        Public Function BeginSelfArticleIsOn(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' No arguments are sent, so only callback and asyncState tie this request to its later
            ' EndSelfArticleIsOn call.
            Return Me.BeginInvoke("SelfArticleIsOn", New Object(-1) {}, callback, asyncState)
        End Function

        '''<remarks/>
        Public Function EndSelfArticleIsOn(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Faults from the Begin call surface at the EndInvoke above this line, before any
            ' value is returned.
            Return CType(results(0), Boolean)
        End Function

        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WebService/SpeedReadService160/ReceiveSelfArticle", RequestNamespace:="http://tempuri.org/WebService/SpeedReadService160", ResponseNamespace:="http://tempuri.org/WebService/SpeedReadService160", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function ReceiveSelfArticle(ByVal userid As String, ByVal articleDS As System.Data.DataSet) As Boolean
            ' A False reply arrives without an exception, so callers have to check the returned
            ' value to detect a rejected upload.
            Dim results() As Object = Me.Invoke("ReceiveSelfArticle", New Object() {userid, articleDS})
            ' A transport error or server fault throws from Invoke instead, so a caller can tell a
            ' rejected upload (False) apart from a failed call (exception).
            Return CType(results(0), Boolean)
        End Function

        '''<remarks/>
        Public Function BeginReceiveSelfArticle(ByVal userid As String, ByVal articleDS As System.Data.DataSet, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' articleDS is serialized into the request body when this call starts, so changes made
            ' to the DataSet after the call starts should not be relied on to reach the service.
            Return Me.BeginInvoke("ReceiveSelfArticle", New Object() {userid, articleDS}, callback, asyncState)
        End Function

        '''<remarks/>
        Public Function EndReceiveSelfArticle(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' As with the blocking call, False comes back as a normal result, while a fault from
            ' BeginReceiveSelfArticle is rethrown here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), Boolean)
        End Function

    End Class

End Namespace
