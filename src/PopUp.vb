Public Class PopUp

    Public Sub Show(ByRef frm As System.Windows.Forms.Form, Optional ByVal Close As Boolean = True)
        ' Open runs on the caller's thread, which owns the form; the pop-up is shown modeless, so
        ' Show returns while it slides up.
        Open(frm, Close)
    End Sub

    Friend Sub Open(ByRef frm As System.Windows.Forms.Form, ByVal Close As Boolean)
        Dim frmPopUp As PopUpForm = New PopUpForm(frm, Close)
        frmPopUp.Show()
        frmPopUp = Nothing
    End Sub

End Class
