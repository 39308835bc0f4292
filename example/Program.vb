Imports W = fenlaVio.Windows.Form

''' <summary>
''' Shows the splash, then a menu bar whose tree opens a customer's card with some of the
''' library's boxes.
''' </summary>
Module Program

    <STAThread>
    Sub Main()
        Application.EnableVisualStyles()
        Dim bar As New W.Forms.Menu.frmMenuBar
        ' The three root nodes are added between tvMenuBeginUpdate and tvMenuEndUpdate, and each
        ' one uses its title as both Name and Text.
        bar.tvMenuBeginUpdate()
        For Each title As String In {"Clienti", "Fornitori", "Agenti"}
            bar.tvMenuNodesAdd(New W.TreeNode With {.Name = title, .Text = title})
        Next
        bar.tvMenuEndUpdate()
        ' Card builds a new form on every double-click, so opening the same node twice hands
        ' OpenForm two separate forms.
        AddHandler bar.tvMenu_NodeMouseDoubleClick, Sub(sender, e) bar.OpenForm(Card(e.Node.Text))
        Dim init As New W.Forms.Menu.frmInitMain
        init.InitLoad(bar)
    End Sub

    Private Function Card(ByVal title As String) As System.Windows.Forms.Form
        Card = New System.Windows.Forms.Form With {.Text = title}
        Dim boxes As Control() = {New W.NameBox.NameBox, New W.AddressBox.AddressBox, New W.FiscalCodeBox.FiscalCodeBox, New W.EmailBox, New W.UrlBox}
        For i As Integer = 0 To boxes.Length - 1
            ' The boxes stack at 30-pixel steps, each 24 high with a 6-pixel gap. The fifth box (i
            ' = 4) starts at y = 10 + 4 * 30 = 130.
            boxes(i).SetBounds(10, 10 + i * 30, 300, 24)
            Card.Controls.Add(boxes(i))
        Next
    End Function

End Module
