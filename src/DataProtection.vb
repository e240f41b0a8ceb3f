Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' 本地数据库和服务器交换的数据加密：同一明文总是得到同一密文（ClientEqualServer比较的是密文），结果为Base64文本
''' </summary>
Public Class DataProtection
    ''' <summary>
    ''' Both functions share this fixed key and IV, so DataDecryptor can only reverse text produced
    ''' by DataEncryptor.
    ''' </summary>
    Private Shared ReadOnly m_Key As Byte() = Encoding.ASCII.GetBytes("SpeedReadTrainer16Key24B")
    Private Shared ReadOnly m_IV As Byte() = Encoding.ASCII.GetBytes("Trainer8")

    Public Shared Function DataEncryptor(ByVal text As String) As String
        Dim des As New TripleDESCryptoServiceProvider
        ' Nothing is treated as an empty string. Because TripleDES pads by default, empty input
        ' still produces one 8-byte block.
        Dim data As Byte() = Encoding.UTF8.GetBytes(If(text, ""))
        Dim result As Byte() = des.CreateEncryptor(m_Key, m_IV).TransformFinalBlock(data, 0, data.Length)
        des.Clear()
        Return Convert.ToBase64String(result)
    End Function

    Public Shared Function DataDecryptor(ByVal text As String) As String
        Dim des As New TripleDESCryptoServiceProvider
        ' Text that is not Base64 throws FormatException, and a wrong padding throws
        ' CryptographicException. Neither exception is caught here.
        Dim data As Byte() = Convert.FromBase64String(If(text, ""))
        Dim result As Byte() = des.CreateDecryptor(m_Key, m_IV).TransformFinalBlock(data, 0, data.Length)
        des.Clear()
        Return Encoding.UTF8.GetString(result)
    End Function
End Class
