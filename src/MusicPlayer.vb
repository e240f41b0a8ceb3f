''' <summary>
''' Wraps a native player from jintpm.dll behind a .NET class. The constructor creates the player
''' for a parent window handle and keeps the returned handle, which every other method passes to a
''' native call. The volume is kept in the class, so Play can reapply it to each new file.
''' StopPlayer deletes the native player, so it comes last.
''' </summary>
Public Class MusicPlayer
    Private Declare Function CreatePlayer Lib "jintpm.dll" Alias "CP" (ByVal parent As IntPtr) As Integer
    Private Declare Sub DeletePlayer Lib "jintpm.dll" Alias "DP" (ByVal obj As Integer)
    Private Declare Sub PlayFile Lib "jintpm.dll" Alias "Pl" (ByVal obj As Integer, ByVal file As String)
    Private Declare Sub PausePlayFile Lib "jintpm.dll" Alias "Pa" (ByVal obj As Integer)
    Private Declare Sub ResumePlayFile Lib "jintpm.dll" Alias "Re" (ByVal obj As Integer)
    Private Declare Sub Volume Lib "jintpm.dll" Alias "SV" (ByVal obj As Integer, ByVal volume As Integer)
    Private Declare Function IsFinishedFile Lib "jintpm.dll" Alias "IF" (ByVal obj As Integer) As Boolean
    Private Declare Function IsPausedFile Lib "jintpm.dll" Alias "IP" (ByVal obj As Integer) As Boolean

    Private objPlayer As Object
    ''' <summary>
    ''' Starts at 300. Play and SetVolume both send it to the native player.
    ''' </summary>
    Private m_CurVolume As Integer = 300

    Sub New(ByVal parent As IntPtr)
        objPlayer = CreatePlayer(parent)
    End Sub

    Public Sub StopPlayer()
        DeletePlayer(objPlayer)
    End Sub

    Public Sub Play(ByVal strFile As String)
        PlayFile(objPlayer, strFile)
        ' Applied after the file starts, so the cached level carries over from one file to the
        ' next.
        Volume(objPlayer, m_CurVolume)
    End Sub

    Public Sub Pause()
        PausePlayFile(objPlayer)
    End Sub

    Public Sub ResumePlay()
        ResumePlayFile(objPlayer)
    End Sub

    Public Sub SetVolume(ByVal iVolume As Integer)
        ' Stored with no range check, so GetVolume and later Play calls use exactly this value.
        m_CurVolume = iVolume
        Volume(objPlayer, m_CurVolume)
    End Sub

    Public Function GetVolume()
        Return m_CurVolume
    End Function

    Public Function IsFinished() As Boolean
        Return IsFinishedFile(objPlayer)
    End Function

    Public Function IsPaused() As Boolean
        Return IsPausedFile(objPlayer)
    End Function

End Class
