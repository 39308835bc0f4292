Public Class PopUp

    Public Sub Show(ByRef frm As System.Windows.Forms.Form, Optional ByVal Close As Boolean = True)
        System.Windows.Forms.Control.CheckForIllegalCrossThreadCalls = False
        Dim PopUpOpen As OpenCallback = New OpenCallback(AddressOf Open)
        ' Open runs on a thread-pool thread, so Show returns before the pop-up is created.
        PopUpOpen.BeginInvoke(frm, Close, Nothing, Nothing)
        PopUpOpen = Nothing
    End Sub

    Friend Delegate Sub OpenCallback(ByRef frm As System.Windows.Forms.Form, ByVal Close As Boolean)

    Friend Sub Open(ByRef frm As System.Windows.Forms.Form, ByVal Close As Boolean)
        Dim frmPopUp As PopUpForm = New PopUpForm(frm, Close)
        frmPopUp.Show()
        frmPopUp = Nothing
    End Sub

End Class
