' STAND-IN for System.Speech.Synthesis, which is Windows-only and which Mono lacks. There is no
' audio device here, so speaking is silent; the synthesizer keeps its voice and volume, and
' offers two voices.
Namespace System.Speech.Synthesis

Public Class VoiceInfo
    Private ReadOnly m_Name As String

    Friend Sub New(ByVal name As String)
        m_Name = name
    End Sub

    Public ReadOnly Property Name() As String
        Get
            Return m_Name
        End Get
    End Property
End Class

Public Class InstalledVoice
    Private ReadOnly m_VoiceInfo As VoiceInfo

    Friend Sub New(ByVal info As VoiceInfo)
        m_VoiceInfo = info
    End Sub

    Public ReadOnly Property VoiceInfo() As VoiceInfo
        Get
            Return m_VoiceInfo
        End Get
    End Property
End Class

Public Class VoiceChangeEventArgs
    Inherits EventArgs

    Private ReadOnly m_Voice As VoiceInfo

    Friend Sub New(ByVal voice As VoiceInfo)
        m_Voice = voice
    End Sub

    Public ReadOnly Property Voice() As VoiceInfo
        Get
            Return m_Voice
        End Get
    End Property
End Class

Public Class SpeechSynthesizer

    Public Event VoiceChange As EventHandler(Of VoiceChangeEventArgs)

    ''' <summary>
    ''' These two voices are fixed here whatever the machine has, while the real class reports the
    ''' voices installed on the system.
    ''' </summary>
    Private ReadOnly m_Voices As New List(Of InstalledVoice) From {New InstalledVoice(New VoiceInfo("Voce italiana femminile")), New InstalledVoice(New VoiceInfo("Voce italiana maschile"))}
    Private m_Voice As VoiceInfo = m_Voices(0).VoiceInfo
    Private m_Volume As Integer = 100

    Public Property Volume() As Integer
        Get
            Return m_Volume
        End Get
        Set(ByVal value As Integer)
            If value < 0 OrElse value > 100 Then Throw New ArgumentOutOfRangeException("value")
            m_Volume = value
        End Set
    End Property

    Public ReadOnly Property Voice() As VoiceInfo
        Get
            Return m_Voice
        End Get
    End Property

    Public Function GetInstalledVoices() As System.Collections.ObjectModel.ReadOnlyCollection(Of InstalledVoice)
        Return m_Voices.AsReadOnly()
    End Function

    ''' <summary>Takes the installed voice of that name; any other name throws.</summary>
    Public Sub SelectVoice(ByVal name As String)
        Dim found As InstalledVoice = m_Voices.FirstOrDefault(Function(v) v.VoiceInfo.Name = name)
        If found Is Nothing Then Throw New ArgumentException("Voce non installata: " & name, "name")
        If found.VoiceInfo IsNot m_Voice Then
            m_Voice = found.VoiceInfo
            RaiseEvent VoiceChange(Me, New VoiceChangeEventArgs(m_Voice))
        End If
    End Sub

    ''' <summary>Silent: there is no audio device.</summary>
    Public Sub Speak(ByVal textToSpeak As String)
    End Sub

End Class

End Namespace
