Imports System.Windows.Forms.Form
Namespace MessageBox
    ''' <summary>
    ''' Each Show builds a new frmMessageBox and returns the result of showing it modally, then
    ''' disposes it.
    ''' </summary>
    Public Module Dialog

#Region "Enumerators"
        Public Enum Icon As Integer
            Exclamation = 0
            Information = 1
            Warning = 2
            Question = 3
            Errors = 4
        End Enum
#End Region

#Region "Methods"

        Public Function Show(ByVal message As String, ByVal title As String, buttons As MessageBoxButtons, icon As Icon) As DialogResult
            Using oFormMessageBox As New frmMessageBox
            With oFormMessageBox
                .Text = title
                .Icon = icon
                .Buttons = buttons
                .lblMessage.Text = message
                Return .ShowDialog()

            End With
            End Using
        End Function

        ''' <summary>
        ''' Displays a message box with specified text.
        ''' </summary>
        ''' <param name="message">
        ''' The lines of text to display in the message box.
        ''' </param>
        ''' <param name="title">Title for the message box.</param>
        ''' <param name="buttons">
        ''' One of the MessageBoxButton Enumerations values
        ''' that specifies which buttons to display in the message box.
        ''' </param>
        ''' <param name="icon">
        ''' One of the Icon Enumeration values
        ''' that specifies which icon to display in the message box.
        ''' </param>
        Public Function Show(ByVal message As List(Of String), ByVal title As String, buttons As MessageBoxButtons, icon As Icon) As DialogResult
            Using oFormMessageBox As New frmMessageBox
            With oFormMessageBox
                .Text = title
                .Icon = icon
                .Buttons = buttons
                .lblMessage.Text = String.Empty
                ' Every line, the last included, is followed by a newline; an empty list leaves
                ' the message blank.
                For Each str As String In message
                    .lblMessage.Text &= str & vbNewLine
                Next
                Return .ShowDialog()
            End With
            End Using
        End Function

        ''' <summary>
        ''' Displays a message box with specified text.
        ''' </summary>
        ''' <param name="message">
        ''' The text to display in the message box.
        ''' </param>
        ''' <param name="title">Title for the message box.</param>
        ''' <param name="details">Details for the message box</param>
        ''' <param name="buttons">
        ''' One of the MessageBoxButton Enumerations values
        ''' that specifies which buttons to display in the message box.
        ''' </param>
        ''' <param name="icon">
        ''' One of the Icon Enumeration values
        ''' that specifies which icon to display in the message box.
        ''' </param>
        Public Function Show(ByVal message As String, ByVal title As String, ByVal details As List(Of String), buttons As MessageBoxButtons, icon As Icon) As DialogResult
            Using oFormMessageBox As New frmMessageBox
            With oFormMessageBox
                .Text = title
                .Icon = icon
                .Buttons = buttons
                .lblMessage.Text = message
                ' Details are appended to whatever text the form already holds. For ("a", "b")
                ' they become "a", "b" on two lines, then the timestamp.
                For Each str As String In details
                    .txtDetails.Text &= str & vbNewLine
                Next
                With .txtDetails
                    ' Date and time use the current culture's short formats.
                    .Text &= "- " & Now.ToShortDateString() & " - " & Now.ToShortTimeString()
                End With
                Return .ShowDialog()
            End With
            End Using
        End Function

        Public Function Show(ByVal message As String, ByVal title As String, details As String, buttons As MessageBoxButtons, icon As Icon) As DialogResult
            Using oFormMessageBox As New frmMessageBox
            With oFormMessageBox
                .Text = title
                .Icon = icon
                .Buttons = buttons
                .lblMessage.Text = message
                ' No newline is added, so the timestamp follows the details directly unless they
                ' already end with a line break.
                .txtDetails.Text = details
                With .txtDetails
                    .Text &= "- " & Now.ToShortDateString() & " - " & Now.ToShortTimeString()
                End With
                Return .ShowDialog()
            End With
            End Using
        End Function

        Public Function Show(ByVal ex As Exception) As DialogResult
            Using oFormMessageBox As New frmMessageBox
            With oFormMessageBox
                .Text = "Si sono verificati i seguenti errori:"
                .Icon = Icon.Errors
                .Buttons = MessageBoxButtons.OK
                .lblMessage.Text = String.Empty
                ' The label shows the outer message and, if there is one, a single level of inner
                ' message, separated by ", ".
                .lblMessage.Text &= ex.Message
                If Not IsNothing(ex.InnerException) Then
                    .lblMessage.Text &= ", " & ex.InnerException.Message
                End If

                ' Each section is a heading, its value and a blank line, followed by the timestamp
                ' at the end.
                .txtDetails.Text &= "Messaggio:" & vbNewLine & ex.Message & vbNewLine
                .txtDetails.Text &= vbNewLine
                .txtDetails.Text &= "Sorgente:" & vbNewLine & ex.Source & vbNewLine
                .txtDetails.Text &= vbNewLine
                .txtDetails.Text &= "Stack:" & vbNewLine & ex.StackTrace & vbNewLine
                .txtDetails.Text &= vbNewLine
                ' An exception never thrown has no target site.
                .txtDetails.Text &= "Target:" & vbNewLine & If(ex.TargetSite Is Nothing, String.Empty, ex.TargetSite.Name) & vbNewLine
                .txtDetails.Text &= vbNewLine

                .txtDetails.Text &= vbNewLine
                With .txtDetails
                    .Text &= "- " & Now.ToShortDateString() & " - " & Now.ToShortTimeString()
                End With
                Return .ShowDialog()
            End With
            End Using
        End Function

#End Region

    End Module
End Namespace
