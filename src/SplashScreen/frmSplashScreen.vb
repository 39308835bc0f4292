Imports System.IO

Namespace SplashScreen
''' <summary>
''' Splash form that fades in, holds for TimerCloser's interval, then fades out and disposes itself.
''' </summary>
Friend NotInheritable Class frmSplashScreen

        ''' <summary>
        ''' False while fading in. True once the hold has ended, so the fade runs the other way.
        ''' </summary>
        Private m_Close As Boolean = False

        Public Sub New()

            ' This call is required by the Windows Form Designer.
            InitializeComponent()

            ' Add any initialization after the InitializeComponent() call.

        End Sub

        Private Sub frmSplashScreen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

            ' Set up the dialog text at runtime according to the application's assembly information 

            ' Application title
            If My.Application.Info.Title <> "" Then
            lblApplicationTitle.Text = My.Application.Info.Title
            Else
            'If the application title is missing, use the application name, without the extension
            lblApplicationTitle.Text = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
            End If

            ' Copyright info
            lblCopyright.Text = My.Application.Info.Copyright

            TimeFade.Enabled = True

        End Sub

        Private Sub TimerCloser_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerCloser.Tick
            TimerCloser.Enabled = False
            m_Close = True
            TimeFade.Enabled = True
        End Sub

        Private Sub TimeFade_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimeFade.Tick
            If m_Close = True Then
                If Me.Opacity > 0 Then
                    Me.Opacity -= 0.1
                Else
                    TimeFade.Enabled = False
                    ' Both timers belong to components, so Dispose releases them together with the
                    ' form.
                    Dispose()
                End If
            Else
                ' Steps of 0.1 every 40 ms reach 0.9 after nine ticks, about 360 ms, which passes
                ' the 0.88 threshold.
                If Me.Opacity < 0.88 Then
                    Me.Opacity += 0.1
                Else
                    TimeFade.Enabled = False
                    TimerCloser.Enabled = True
                End If
            End If
        End Sub

End Class
End Namespace
