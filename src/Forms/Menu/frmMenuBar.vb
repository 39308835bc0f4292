Namespace Forms.Menu
    ''' <summary>
    ''' This is the top menu bar. It owns the control panel and help forms, and keeps the child
    ''' windows opened through OpenForm in m_ChildForm.
    ''' </summary>
    Public Class frmMenuBar

#Region "Variabili Locali"

        'lista delle finestre aperte
        Private m_ChildForm As New List(Of System.Windows.Forms.Form)()

        'Pannello di controllo
        Private WithEvents m_frmControlPanel As frmMenuControlPanel

        'Pannello help
        Private WithEvents m_frmHelp As frmMenuHelp

#End Region

#Region "Proprietà Pubbliche"

        'Proprieta per accedere al bottone del menu
        Public Property MenuButtonEnabled() As Boolean
            Get
                Return btnMenu.Enabled
            End Get
            Set(ByVal value As Boolean)
                btnMenu.Enabled = value
            End Set
        End Property

        'Proprieta per accedere al bottone del menu
        Public Property MenuButtonVisible() As Boolean
            Get
                Return btnMenu.Visible
            End Get
            Set(ByVal value As Boolean)
                btnMenu.Visible = value
            End Set
        End Property

        'Proprieta per accedere al help
        Public Property MenuApplications() As Boolean
            Get
                Return m_frmHelp.Visible
            End Get
            Set(ByVal value As Boolean)
                ' This has no effect while the bar is hidden, so myApplications_Hide cannot hide
                ' the panel then either.
                If Me.Visible Then
                    m_frmHelp.Visible = value
                    ' The help panel is repositioned first. Children are then narrowed by the help
                    ' panel width when it shows, or restored to full width, with their heights
                    ' kept.
                    Call frm_Resize(Nothing, System.EventArgs.Empty)
                    Dim subWidth As Integer = My.Computer.Screen.WorkingArea.Width
                    For Each frm As System.Windows.Forms.Form In m_ChildForm
                        If m_frmHelp.pnlHelp.Visible Then
                            frm.Size = New Size(subWidth - m_frmHelp.pnlHelp.Width, frm.Height)
                        Else
                            frm.Size = New Size(subWidth, frm.Height)
                        End If
                    Next
                    ' The Windows menu is hidden while the help panel is shown; the help panel's
                    ' tsForms buttons are toggled together with these commands in tmrDate_Tick.
                    btnWindows.Visible = Not value
                End If
            End Set
        End Property

        'Proprieta chiusura del menu quando si seleziona un menu
        Public Property chkMenuCloseOnSelected() As Boolean
            Get
                Return m_frmControlPanel.chkMenuCloseOnSelected.Checked
            End Get
            Set(ByVal value As Boolean)
                m_frmControlPanel.chkMenuCloseOnSelected.Checked = value
            End Set
        End Property

        'Proprieta sovrapposizione delle fine ste
        Public Property chkMenuTileOnSelected() As Boolean
            Get
                Return m_frmControlPanel.chkMenuTileOnSelected.Checked
            End Get
            Set(ByVal value As Boolean)
                m_frmControlPanel.chkMenuTileOnSelected.Checked = value
            End Set
        End Property

        'Proprieta per accedere al help
        Public Property MenuAssistant() As Boolean
            Get
                Return m_frmHelp.Assistant.Visible
            End Get
            Set(ByVal value As Boolean)
                ' The assistant and its splitter are shown together. The buttons that bring it
                ' back show only while it is hidden.
                m_frmHelp.Assistant.Visible = value
                m_frmHelp.SplitterAssistant.Visible = value
                m_frmHelp.btntsFormsAssistant.Visible = Not value
                m_frmHelp.tsFormsToolStripMenuItem2.Visible = Not value
            End Set
        End Property

        'Proprieta chiusura del menu quando si seleziona un menu
        Public Property MenuAssistantLog() As Boolean
            Get
                Return m_frmHelp.Assistant.btnAssistantList.Checked
            End Get
            Set(ByVal value As Boolean)
                m_frmHelp.Assistant.btnAssistantList.Checked = value
                ' The check state and the list are set together so they do not disagree.
                m_frmHelp.Assistant.ListVisibleChange(value)
            End Set
        End Property

        'Proprieta chiusura del menu quando si seleziona un menu
        Public Property MenuAssistantVolume() As Integer
            Get
                Return m_frmHelp.Assistant.Volume
            End Get
            Set(ByVal value As Integer)
                m_frmHelp.Assistant.Volume = value
            End Set
        End Property

        'Proprieta chiusura del menu quando si seleziona un menu
        Public Property MenuAssistantVoice() As String
            Get
                Return m_frmHelp.Assistant.Voice
            End Get
            Set(ByVal value As String)
                m_frmHelp.Assistant.Voice = value
            End Set
        End Property

        'Proprieta per accedere all'Assistente
        Public ReadOnly Property GetAssistant() As fenlaVio.Windows.Form.Assistant.Assistant
            Get
                Return m_frmHelp.Assistant
            End Get
        End Property

#End Region

#Region "Funzioni Pubbliche"

        'Aggiunge un nuovo testo alla lista di notifica
        Public Sub Assistant_Add_Notify(ByVal text As String)
            'controllo che lìassistente sia visibile
            If m_frmHelp.Assistant.Visible Then
                'aggiungo il testo
                m_frmHelp.Assistant.Add_Notify(text)
            End If
        End Sub

#Region "btnMenu"

        'simulo un click sul menu distto all'esterno
        Public Sub MenuClick()
            ' This toggles the panel rather than only opening it. It is ignored while an animation
            ' runs, because btnMenu is disabled then.
            btnMenu_Click(btnMenu, System.EventArgs.Empty)
        End Sub

#End Region

#Region "btnWindowClose"

        'Chiude tutte le finestre 
        Public Sub CloaseAllWindows()
            ' Forms that cancel their close stay open.
            btnWindowClose_Click(btnWindowClose, System.EventArgs.Empty)
        End Sub

#End Region

#Region "tsMenu"

        Public Sub tsMenuItemsAdd(ByVal item As ToolStripItem)
            m_frmControlPanel.tsMenu.Items.Add(item)
        End Sub

        Public Property tsMenuEnabled() As Boolean
            Get
                Return m_frmControlPanel.tsMenu.Enabled
            End Get
            Set(ByVal value As Boolean)
                m_frmControlPanel.tsMenu.Enabled = value
            End Set
        End Property

#End Region

#Region "tvMenu"

        Public Sub tvMenuNodesClear()
            m_frmControlPanel.tvMenu.Nodes.Clear()
        End Sub

        Public Sub tvMenuNodesAdd(ByVal node As TreeNode)
            m_frmControlPanel.tvMenu.Nodes.Add(node)
        End Sub

        Public Sub tvMenuFocus()
            m_frmControlPanel.tvMenu.Focus()
        End Sub

        ''' <summary>
        ''' Each call must be paired with tvMenuEndUpdate, or the tree stops repainting.
        ''' </summary>
        Public Sub tvMenuBeginUpdate()
            m_frmControlPanel.tvMenu.BeginUpdate()
        End Sub

        Public Sub tvMenuEndUpdate()
            m_frmControlPanel.tvMenu.EndUpdate()
        End Sub

        Public Property tvMenuImageList() As ImageList
            Get
                Return m_frmControlPanel.tvMenu.ImageList
            End Get
            Set(ByVal value As ImageList)
                m_frmControlPanel.tvMenu.ImageList = value
            End Set
        End Property

        Public Function tvMenuNodesFind(ByVal key As String, ByVal searchAllChildren As Boolean) As System.Windows.Forms.TreeNode()
            ' Nodes are matched by their Name (key). searchAllChildren also searches descendants.
            Return m_frmControlPanel.tvMenu.Nodes.Find(key, searchAllChildren)
        End Function

#End Region

#Region "OpenForm"

        'Apre una finestra all'iterno dell'ambiente ed
        Public Sub OpenForm(ByVal frm As System.Windows.Forms.Form, Optional ByVal ChangeMenu As Boolean = True)

            'Se la pagina non esiste esco.
            If IsNothing(frm) = False Then
                ' A window counts as a duplicate only when its title matches an open one exactly;
                ' only the first match is checked. Answering No keeps the existing window and
                ' disposes the new form.
                Dim NewForm As Boolean = True
                'Controllo se la finiestra è già aperta
                For Each f As System.Windows.Forms.Form In m_ChildForm
                    'Controllo se la finestra è già aperta
                    If f.Text = frm.Text Then
                        'Finestra già esitente
                        Dim OpenWindows As Boolean = fenlaVio.Windows.Form.MessageBox.Dialog.Show("La finestra " & frm.Text & " è già aperta, si desidera aprirne un'altra?", "Finestra presente...", MessageBoxButtons.YesNo, fenlaVio.Windows.Form.MessageBox.Dialog.Icon.Question) = System.Windows.Forms.DialogResult.No

                        'Controllo se voglio che venga aperta un'altra finestra
                        If OpenWindows Then
                            'non voglio che venga aperta un'altra finestra
                            NewForm = False

                            'Controllo se devo chiudere il menu alla persorrenza del form
                            If m_frmControlPanel.chkMenuCloseOnSelected.Checked Then
                                ' The existing window is brought forward only when close-on-select
                                ' is on.
                                f.Activate()
                                f.Focus()
                            End If

                        End If

                        'ho trovato il pazzo matto ed esco
                        Exit For
                    End If
                Next

                'Controllo che la pagina richiesta può essere aperta
                If NewForm Then
                    'Creo un nuovo Bottone per il menu Finestre
                    Dim Windows As New ToolStripButton()
                    Windows.Text = frm.Text
                    Windows.Tag = frm
                    Windows.AutoSize = True
                    Windows.Image = frm.Icon.ToBitmap
                    Windows.TextImageRelation = TextImageRelation.ImageBeforeText
                    AddHandler Windows.Click, AddressOf btnWindowsChild

                    'Creo un nuovo Bottone per la toolstrip
                    Dim WindowsList As New ToolStripButton()
                    WindowsList.AutoSize = True
                    ' Titles of 30 characters or more are cut to 27 plus "...", so the strip text
                    ' never exceeds 30 characters. The full title stays in the tooltip.
                    If frm.Text.Length < 30 Then
                        WindowsList.Text = frm.Text
                    Else
                        WindowsList.Text = Mid(frm.Text, 1, 27) & "..."
                    End If
                    WindowsList.ToolTipText = frm.Text
                    WindowsList.Tag = frm
                    WindowsList.Image = frm.Icon.ToBitmap
                    WindowsList.ImageAlign = ContentAlignment.MiddleLeft
                    WindowsList.TextAlign = ContentAlignment.MiddleLeft
                    WindowsList.TextImageRelation = TextImageRelation.ImageBeforeText
                    WindowsList.Checked = True
                    AddHandler WindowsList.Click, AddressOf btnWindowsChild

                    'aggiungo la toolstrip
                    Windows.Tag = WindowsList

                    'controllo che sia la prima finestra
                    If m_ChildForm.Count = 0 Then
                        'aggiunge il bottone della toolstrip di separazione
                        btnWindows.DropDownItems.Add(btnWindowSeparator)
                    End If

                    'aggiungo i bottoni nel menu
                    btnWindows.DropDownItems.Add(Windows)
                    m_frmHelp.tsForms.Items.Add(WindowsList)

                    '----------------------------------------------------------------------
                    'aggiorno dimensioni e posizione della finestra e la visualizza
                    '----------------------------------------------------------------------

                    'Calcolo le nuove dimensioni
                    frm.WindowState = FormWindowState.Normal
                    'diamo un p0' d retta indipendenza
                    frm.ShowInTaskbar = False
                    If m_frmHelp.Visible Then
                        ' The height leaves room for the toolbar. The width also leaves room for
                        ' the help panel when it is shown.
                        frm.Size = New Size(My.Computer.Screen.WorkingArea.Width - m_frmHelp.Width, My.Computer.Screen.WorkingArea.Height - Me.pnlToolbar.Height)
                    Else
                        frm.Size = New Size(My.Computer.Screen.WorkingArea.Width, My.Computer.Screen.WorkingArea.Height - Me.pnlToolbar.Height)
                    End If
                    ' The Tag chain is form → Windows menu item → help-strip button → form (the
                    ' strip button's Tag is the form). frm_FormDisposed, frm_FormActivated and
                    ' btnWindowsChild all walk it with sender.tag.tag, so changing any of these
                    ' Tags breaks them.
                    frm.Tag = Windows
                    '----------------------------------------------------------------------
                    'aggiunto all'evento di chiusura la procedura di eliminazione
                    '----------------------------------------------------------------------
                    AddHandler frm.Disposed, AddressOf frm_FormDisposed
                    AddHandler frm.Activated, AddressOf frm_FormActivated
                    ' Location is set after Show so the form's start position does not override
                    ' it. Show raises Activated, and the Tag chain is already in place by then.
                    frm.Show()
                    'la cospringiamo ad entrare in primo piano
                    frm.Location = New Point(0, Me.pnlToolbar.Height)

                    'la inserisco nella lista di controllo delle fineste che sono aperte
                    m_ChildForm.Add(frm)

                Else
                    'cancello la risorsa
                    frm.Dispose()
                End If

                'controllo se voglio che sia chiuso il menu
                If ChangeMenu Then
                    'controllo se voglio sovrapporre le finestre
                    If m_frmControlPanel.chkMenuTileOnSelected.Checked Then
                        'sovrappongo le finestre aperte
                        btnWindowTile_Click(btnWindowTile, System.EventArgs.Empty)
                    End If

                    'Controllo se devo chiudere il menu alla persorrenza del form
                    If m_frmControlPanel.chkMenuCloseOnSelected.Checked Then
                        'Chiudo il menu
                        If m_frmControlPanel.Visible Then btnMenu_Click(btnMenu, System.EventArgs.Empty)
                    Else
                        'Setta la nuova finestra come attiva
                        Activate()
                        Focus()
                    End If
                End If
            End If
        End Sub

#End Region

#End Region

#Region "Costruttore"

        'costruttore
        Public Sub New()

            ' This call is required by the designer.
            InitializeComponent()

            ' Add any initialization after the InitializeComponent() call.
            Common.ActiveOnMouseEnter(Me)

            'creao il pannello di controllo
            m_frmControlPanel = New frmMenuControlPanel()
            ' As owner, the bar keeps these forms above itself and minimizes them with it. Opacity
            ' 0 makes the first open fade in from fully transparent.
            m_frmControlPanel.Owner = Me
            m_frmControlPanel.Opacity = 0

            'creao il pannello help
            m_frmHelp = New frmMenuHelp
            Common.ActiveOnMouseEnter(m_frmHelp)
            m_frmHelp.Owner = Me
            ' The help panel starts hidden until MenuApplications shows it.
            m_frmHelp.Visible = False
        End Sub

#End Region

#Region "Procedure Pubbliche"

        ''' <summary>
        ''' These events re-raise those of the help and control panels, so hosts subscribe only to
        ''' the bar.
        ''' </summary>
        Public Event Applications_Hide()
        Public Event Assistant_Hide()
        Public Event Assistant_LogVisibleChange(ByVal visible As Boolean)
        Public Event Assistant_VolumeChange(ByVal volume As Integer)
        Public Event Assistant_VoiceChange(ByVal voice As String)

        Public Event tvMenu()
        Public Event tvMenu_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs)

#End Region

#Region "Procedure Private"

        'procedura di caricamento della form
        Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
            ' Load errors are shown to the user instead of being propagated.
            Try
                'inizializzo il menu
                Call Init()
            Catch ex As Exception
                'errore non riscontrato poterne
                fenlaVio.Windows.Form.MessageBox.Dialog.Show(ex)
            End Try
        End Sub

        Private Sub frm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
            ' Only a close started by the user is confirmed. Any other close reason, such as a
            ' shutdown or the application's exit, goes ahead at the Else branch.
            If e.CloseReason = CloseReason.UserClosing Then
                'Controllo se un'ipotetica finestra e non voglio chiudere
                Dim closing As Boolean = fenlaVio.Windows.Form.MessageBox.Dialog.Show("Chiudere " & My.Application.Info.Title & "?", "Chiusura...", MessageBoxButtons.YesNo, fenlaVio.Windows.Form.MessageBox.Dialog.Icon.Question) = System.Windows.Forms.DialogResult.No
                ' closing is True when the user answered No, so it means "cancel the close".
                If closing Then
                    e.Cancel = closing
                Else
                    'saluto e esso
                    m_frmHelp.Assistant.Add_Notify("Grazie, a presto.")
                    ' DialogResult is set to OK so code that shows this bar can tell that the exit
                    ' was confirmed.
                    Me.DialogResult = System.Windows.Forms.DialogResult.OK
                    e.Cancel = closing
                End If
            Else
                e.Cancel = False
            End If
        End Sub

        'Evento per la gestione del resize della form
        Private Sub frm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
            '----------------------------------------------------
            'resize pannello di controllo menu
            '----------------------------------------------------
            If Not IsNothing(m_frmControlPanel) Then
                ' The panels are created in the constructor after InitializeComponent, so a Resize
                ' raised before that finds them Nothing; the surrounding checks cover this. Width
                ' is half the bar, for example 1920 gives 960.
                m_frmControlPanel.Width = Me.Width * 0.5
                m_frmControlPanel.Height = My.Computer.Screen.WorkingArea.Height * 0.5

                'riposiziono i due check
                m_frmControlPanel.chkMenuTileOnSelected.Left = m_frmControlPanel.Width - m_frmControlPanel.chkMenuTileOnSelected.Width
                ' The tile check is right-aligned in the panel, and the close check sits just to
                ' its left.
                m_frmControlPanel.chkMenuCloseOnSelected.Left = m_frmControlPanel.chkMenuTileOnSelected.Left - m_frmControlPanel.chkMenuCloseOnSelected.Width
            End If

            '----------------------------------------------------
            'resize pannello help
            '----------------------------------------------------
            If Not IsNothing(m_frmHelp) Then
                'controllo lo stato
                m_frmHelp.Top = Me.Top + Me.Height
                ' The help panel is 20% of the bar width and fills from under the bar to the
                ' bottom of the work area. For example, a 1920x1040 area with a 30 high bar at 0,0
                ' gives Left 1536, Width 384, Top 30, Height 1010.
                m_frmHelp.Width = Me.Width * 0.2
                m_frmHelp.Left = My.Computer.Screen.WorkingArea.Width - m_frmHelp.Width - Me.Left
                m_frmHelp.Height = My.Computer.Screen.WorkingArea.Height - Me.Height - Me.Top
            End If
        End Sub

        'Gestione della tastiera
        Private Sub frm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
            ' KeyPreview is on, so Escape reaches the bar before its controls. Escape only closes
            ' the panel and never opens it.
            Select Case e.KeyCode
                Case Keys.Escape
                    'Permetto di chiudere il menu e dar visibilità alla pagine aperte all'uitne deel sitema
                    If m_frmControlPanel.Visible Then
                        '-------------------------------------------------------------------------------------------
                        'simulo il click per aprire o chiudere il menu di navigazione visto che è lo stesso sistema
                        '-------------------------------------------------------------------------------------------
                        MenuClick()
                    End If
            End Select
        End Sub

        'Procedura per l'inizializzazione del Menu
        Private Sub Init()
            'visualizzo la clessidra di attesa
            Try
                'visualizzo il cursore di attesa
                Me.Cursor = Cursors.WaitCursor

                'Visualizzazione form
                Me.Show()

                'inizializzo il men
                Call tmrDate_Tick(tmrDate, System.EventArgs.Empty)

                'Aggiusto l'immagine che andra a ridure l'icona
                btnReduceIcon.ImageAlign = ContentAlignment.MiddleCenter

                'Aggiusto l'immagine che andra a chiudere l'applicazione
                btnExit.ImageAlign = ContentAlignment.MiddleCenter

                '-----------------------------------------------------------------------------------------------------
                'Scopo: definire la posizione del Menu come posizione 0 e definizione invisibile del Control Panel
                '-----------------------------------------------------------------------------------------------------
                m_frmControlPanel.Top = 0
                ' The panel starts hidden, and the bar is pinned at the top left across the full
                ' primary work-area width.
                m_frmControlPanel.Visible = False
                Me.Top = 0
                Me.Left = 0
                Me.Width = Screen.PrimaryScreen.WorkingArea.Width

                'Shorting del menu
                m_frmControlPanel.tvMenu.Sort()

                'Chiudiamo tutte le finestre aperte
                Call btnWindowClose_Click(btnWindowClose, System.EventArgs.Empty)

                'Titolo delle info sul prodotto
                Text = My.Application.Info.Title & " ver. " & My.Application.Info.Version.ToString

                'Aggiorno voce menu
                btnInfo.Text = "&Informazioni su " & My.Application.Info.AssemblyName

                'Aggio voce menu
                m_frmControlPanel.btnMenuExit.Text = "&Esci da " & My.Application.Info.Title

            Catch ex As Exception
                fenlaVio.Windows.Form.MessageBox.Dialog.Show(ex)
            Finally
                'dopo il caricamento ripristino il default del sistema
                Me.Cursor = Cursors.Default
                ' The cursor and status text are reset even when initialization fails.
                lblAction.Text = "Pronto"
            End Try
        End Sub

#End Region

#Region "Eventi del controllo"

#Region "btnWebsite"

        'procedura per l'apertura del sitio ufficiale
        Private Sub btnWebsite_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
            Try
                'apertura del sito web non modale
                fenlaVio.Net.Url.Open("http://www.vendor.example", True)
            Catch ex As Exception
                'errore non riscontrato poterne
                fenlaVio.Windows.Form.MessageBox.Dialog.Show(ex)
            End Try
        End Sub

#End Region

#Region "lblDate"

        'funzione per il refresh delle risorse dell'ebolla data
        Private Sub tmrDate_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrDate.Tick
            'assegno l'ora e la data attuale senza la visualizzazione dei formati americani
            lblDate.Text = Now.ToLongTimeString & " di " & Now.ToLongDateString

            'Controllo se ci sono finestre aperte
            btnWindowCascade.Enabled = m_ChildForm.Count > 0
            ' Window commands are re-synced once per tick, every 1000 ms, so they can lag up to a
            ' second behind an open or close.
            btnWindowTile.Enabled = m_ChildForm.Count > 0
            btnWindowsMaximize.Enabled = m_ChildForm.Count > 0
            btnWindowsArrangeIcon.Enabled = m_ChildForm.Count > 0
            btnWindowClose.Enabled = m_ChildForm.Count > 0
            If m_ChildForm.Count = 0 Then
                ' Once no child is left, the separator is dropped. OpenForm adds it back when the
                ' first child opens.
                btnWindows.DropDownItems.Remove(btnWindowSeparator)
            End If

            m_frmHelp.btntsFormsCascade.Visible = m_ChildForm.Count > 0
            m_frmHelp.btntsFormsTile.Visible = m_ChildForm.Count > 0
            m_frmHelp.btntsFormsMaximize.Visible = m_ChildForm.Count > 0
            m_frmHelp.btntsFormsArrangeIcon.Visible = m_ChildForm.Count > 0
            m_frmHelp.btntsFormsCloseAll.Visible = m_ChildForm.Count > 0
            m_frmHelp.tsFormsToolStripMenuItem1.Visible = m_ChildForm.Count > 0

        End Sub

#End Region

#Region "tmrMenu"

        'apre il menu
        Private Sub tmrMenuOpen_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrMenuOpen.Tick
            '-------------------------------------------------
            ' Se il Menu è chiuso lo vado ad aprire
            '-------------------------------------------------
            If m_frmControlPanel.Opacity < 1 Then
                'lo apriro aggiornando sempre la posizione
                m_frmControlPanel.Left = Me.Left
                m_frmControlPanel.Top = Me.Top + Me.Height
                ' The panel fades in by 0.1 every 30 ms, about 10 ticks. Its position is refreshed
                ' on each tick so it follows the bar.
                m_frmControlPanel.Opacity = m_frmControlPanel.Opacity + 0.1
                'setto lo stato del bottone menu
                lblAction.Text = "Apertura pannello di controllo"
            Else
                '-------------------------------------------------
                ' ho finito le operazioni di apertura del menu
                '-------------------------------------------------
                tmrMenuOpen.Enabled = False

                'posso cliccare sul bottone MENU
                btnMenu.Enabled = True

                'setto lo stato del bottone menu
                btnMenu.Image = My.Resources.Menu_Button_Open
                ' Re-enabling btnMenu ends the lockout set in btnMenu_Click. Until then clicks are
                ' ignored, so an opposite animation cannot start halfway through.
                lblAction.Text = "Pronto"

                ' focus sul menu di controllo
                m_frmControlPanel.Focus()
            End If
        End Sub

        'chiude il menu
        Private Sub tmrMenuClose_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrMenuClose.Tick
            '-------------------------------------------------
            ' Se il Menu è Aperto lo vado a chiudere
            '-------------------------------------------------
            If m_frmControlPanel.Opacity > 0 Then
                'lo apriro aggiornando sempre la posizione
                m_frmControlPanel.Opacity = m_frmControlPanel.Opacity - 0.2

                'setto lo stato del bottone menu
                lblAction.Text = "Chiusura pannello di controllo"

            Else
                '-------------------------------------------------
                ' ho finito le operazioni di chiusura del menu
                '-------------------------------------------------
                tmrMenuClose.Enabled = False

                'posso cliccare sul bottone MENU
                btnMenu.Enabled = True

                'setto lo stato del bottone menu
                btnMenu.Image = My.Resources.Menu_Button
                lblAction.Text = "Pronto"
                ' The panel is hidden only once fully transparent. btnMenu_Click uses Visible to
                ' choose open or close, so it stays True during the fade-out.
                m_frmControlPanel.Visible = False
            End If
        End Sub

#End Region

#Region "btnExit"

        'cliccato il bottone minimizza icona
        Private Sub btnReduceIcon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReduceIcon.Click
            'minimizzo
            Me.WindowState = FormWindowState.Minimized
        End Sub

        'cliccato il bottone esci della bottoniera dell'applicazione
        Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
            'chiudo pagina
            Me.Close()
        End Sub

#End Region

#Region "btnWindows"

        'Sovrappone le finestre aperte
        Friend Sub btnWindowCascade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWindowCascade.Click
            'trovo il punto dove mettere la finestra
            Dim pointWindow As New Point(10, pnlToolbar.Height)

            'trovo le dimensioni della finestra
            Dim sizeWidth As Integer = Math.Floor(My.Computer.Screen.WorkingArea.Width * 0.6)
            ' Cascade uses 60% of the work area and shifts each window 20 pixels right and down
            ' from (10, toolbar height). For example, 1920x1040 gives 1152x624 windows, and with a
            ' 30 high toolbar the third window sits at (50, 70). The help panel width is not
            ' subtracted here.
            Dim sizeHeight As Integer = Math.Floor(My.Computer.Screen.WorkingArea.Height * 0.6)

            'scorro tutte le finestre per la sovraposizione
            For Each frm As System.Windows.Forms.Form In m_ChildForm

                'la porto a tutto schermo
                frm.WindowState = FormWindowState.Normal

                'la cospringiamo ad entrare in primo piano
                frm.Location = pointWindow

                'Imposto la nuova dimensione
                frm.Size = New Size(sizeWidth, sizeHeight)

                'setto il focus sulla finestra
                frm.Activate()

                'incremento punto di aperta
                pointWindow.X = pointWindow.X + 20
                pointWindow.Y = pointWindow.Y + 20
            Next

        End Sub

        'Affanca pagina web
        Friend Sub btnWindowTile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWindowTile.Click

            ' This guard keeps the height share from dividing by zero when no child is open.
            If m_ChildForm.Count > 0 Then
                'trovo il punto dove mettere la finestra
                Dim pointWindow As New Point(0, pnlToolbar.Height)

                'trovo l'altezza della finestra
                Dim subWidth As Integer = My.Computer.Screen.WorkingArea.Width
                ' Each window gets an equal share of the height under the toolbar, floored. For
                ' example, a 1040 high work area, a 30 high toolbar and 3 windows give 336 each,
                ' at Y 30, 366 and 702, leaving 2 pixels unused.
                Dim subHeight As Integer = Math.Floor((My.Computer.Screen.WorkingArea.Height - pnlToolbar.Height) / m_ChildForm.Count)

                'scorro tutte le finestre per la sovraposizione
                For Each frm As System.Windows.Forms.Form In m_ChildForm

                    'la porto a tutto schermo
                    frm.WindowState = FormWindowState.Normal

                    'la cospringiamo ad entrare in primo piano
                    frm.Location = pointWindow

                    'Imposto la nuova dimensione
                    If m_frmHelp.Visible Then
                        frm.Size = New Size(subWidth - m_frmHelp.Width, subHeight)
                    Else
                        frm.Size = New Size(subWidth, subHeight)
                    End If

                    'setto il focus sulla finestra
                    frm.Activate()

                    'incremento punto di aperta
                    pointWindow.Y = pointWindow.Y + subHeight
                Next
            End If
        End Sub

        'Metti le finestre massimizzate
        Friend Sub btnWindowsMaximize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWindowsMaximize.Click
            'trovo il punto dove mettere la finestra
            Dim pointWindow As New Point(0, pnlToolbar.Height)

            'trovo l'altezza della finestra
            Dim subWidth As Integer = My.Computer.Screen.WorkingArea.Width
            ' Windows are sized by hand and left Normal rather than Maximized, so they fill the
            ' area under the toolbar and beside the help panel without covering the bar.
            Dim subHeight As Integer = My.Computer.Screen.WorkingArea.Height - pnlToolbar.Height

            'scorro tutte le finestre per la sovraposizione
            For Each frm As System.Windows.Forms.Form In m_ChildForm

                'la porto a tutto schermo
                frm.WindowState = FormWindowState.Normal

                'la cospringiamo ad entrare in primo piano
                frm.Location = pointWindow

                'Controllo se l'help è visibile
                If m_frmHelp.Visible Then
                    'Imposto la nuova dimensione
                    frm.Size = New Size(subWidth - m_frmHelp.Width, subHeight)
                Else
                    'Imposto la nuova dimensione
                    frm.Size = New Size(subWidth, subHeight)
                End If

                'setto il focus sulla finestra
                frm.Activate()
            Next
        End Sub

        'Riduce tutte le finestre in icona
        Friend Sub btnWindowsArrangeIcon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWindowsArrangeIcon.Click
            For Each frm As System.Windows.Forms.Form In m_ChildForm
                frm.WindowState = FormWindowState.Minimized
            Next
        End Sub

        'chiudo tutte le finestre aperte
        Friend Sub btnWindowClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWindowClose.Click
            ' Runs backwards because closing a form disposes it, and frm_FormDisposed then removes
            ' it from m_ChildForm, which would shift later indexes. A form that cancels its own
            ' close stays in the list. With no children the loop does not run.
            For i As Short = m_ChildForm.Count - 1 To 0 Step -1
                m_ChildForm.Item(i).Close()
            Next
        End Sub

#End Region

#Region "btnInfo"

        'apre la dialog delle info sul prodotto
        Private Sub btnInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInfo.Click
            'chiamo il dialom delle about
            Call fenlaVio.Windows.Form.About.Dialog.Show(0)
        End Sub

#End Region

#Region "btnOpenForm"

        Private Sub btnOpenForm_Click(ByVal sender As Object, ByVal e As EventArgs)
            'faccio prendere tutta la form
            Me.Dock = DockStyle.Fill

            'la porto in primo piano visualizzando nella toolstrip
            Me.ShowInTaskbar = True
        End Sub

#End Region

#Region "btnCloseForm"

        Private Sub btnCloseForm_Click(ByVal sender As Object, ByVal e As EventArgs)
            'chiudo la pagina
            Me.Close()
        End Sub

#End Region

#Region "btnMenu"

        'procedura cliccato il bottone menu per l'apertura o chiusura del menu
        Friend Sub btnMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMenu.Click
            'controllo la possibilità di cliccare
            If btnMenu.Enabled Then
                '-------------------------------------------------
                ' Se il Menu è aperto lo vado a chiudere
                '-------------------------------------------------
                If m_frmControlPanel.Visible Then
                    'setto lo stato del bottone menu
                    btnMenu.Image = My.Resources.Menu_Button_Open
                    'devo chiudere il menu
                    btnMenu.Enabled = False
                    'devo chiudere il menu
                    tmrMenuClose.Enabled = True
                Else
                    '-------------------------------------------------
                    ' Se il Menu è chiuso lo vado ad aprire
                    '-------------------------------------------------
                    'All'apertura del sistema devo impostare che il menu è attivo e quindi mostro il logo ATTIVO
                    If sender.Name = btnMenu.Name Then
                        ' Every shown caller passes btnMenu as sender, so this branch is the one
                        ' normally taken. sender is late-bound and must have a Name member.
                        btnMenu.Image = My.Resources.Menu_Button_over
                    Else
                        btnMenu.Image = My.Resources.Menu_Button
                    End If

                    'non posso cliccare sul bottone MENU
                    btnMenu.Enabled = False

                    'devo chiudere il menu
                    tmrMenuOpen.Enabled = True

                    'il menu di controllo ora deve essere visibile
                    m_frmControlPanel.Visible = True
                End If

            End If
        End Sub

        'primo livello di gestione immagine btnMenu onMouseDown
        Private Sub btnMenu_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnMenu.MouseDown
            ' While the panel is visible, the open image is always kept, whatever the mouse does.
            If m_frmControlPanel.Visible Then
                btnMenu.Image = My.Resources.Menu_Button_Open
            Else
                btnMenu.Image = My.Resources.Menu_Button_Down
            End If
        End Sub

        'primo livello di gestione immagine btnMenu onMouseHover
        Private Sub btnMenu_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles btnMenu.MouseHover
            If m_frmControlPanel.Visible Then
                btnMenu.Image = My.Resources.Menu_Button_Open
            Else
                btnMenu.Image = My.Resources.Menu_Button_over
            End If
        End Sub

        'primo livello di gestione immagine btnMenu OnMouseLeave
        Private Sub btnMenu_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles btnMenu.MouseLeave
            If m_frmControlPanel.Visible Then
                btnMenu.Image = My.Resources.Menu_Button_Open
            Else
                btnMenu.Image = My.Resources.Menu_Button
            End If
        End Sub

        'primo livello di gestione immagine btnMenu onMouseUp
        Private Sub btnMenu_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnMenu.MouseUp
            If m_frmControlPanel.Visible Then
                btnMenu.Image = My.Resources.Menu_Button_Open
            Else
                btnMenu.Image = My.Resources.Menu_Button_over
            End If
        End Sub

#End Region

#Region "gestione delle finestre aperte"

        'Evento per attivare le finestre aperte
        Private Sub btnWindowsChild(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Dim frm As System.Windows.Forms.Form

            'Controllo il tipo del botto cliccato per la selezione del form
            If sender.tag.GetType.Name = GetType(System.Windows.Forms.ToolStripButton).Name Then
                'form creato in modalità normale
                frm = sender.tag.tag
            Else
                ' form creato in modalità Floating
                frm = sender.tag
            End If

            'setto la nuova finestra come attiva
            frm.WindowState = FormWindowState.Normal
            ' The window is restored first so that a minimized window comes back when activated.
            frm.Activate()
        End Sub

        'Evento che si scaterna a distruzione della form
        Private Sub frm_FormDisposed(ByVal sender As System.Object, ByVal e As System.EventArgs)
            'rimuovo il bottone dalla toolStrip
            btnWindows.DropDownItems.Remove(sender.tag)
            ' sender.tag is the Windows menu item, and its Tag is the help-strip button.
            m_frmHelp.tsForms.Items.Remove(sender.tag.tag)
            ' Both buttons and their icon pictures belong to this window alone.
            sender.tag.tag.Image.Dispose() : sender.tag.tag.Dispose()
            sender.tag.Image.Dispose() : sender.tag.Dispose()

            'rimuovo la finestra dalla lista
            For Each frm As System.Windows.Forms.Form In m_ChildForm
                If frm Is sender Then
                    'la ho trovata e quindi la rimuoniamo.
                    m_ChildForm.Remove(frm)
                    ' Leaving the loop straight after Remove is required, since a List changed
                    ' during For Each throws on the next step.
                    Exit For
                End If
            Next

            'controllo che la finestra deve affiancare gli altri form
            If chkMenuTileOnSelected Then
                'sovrappongo le finestre aperte
                btnWindowTile_Click(btnWindowTile, System.EventArgs.Empty)
            End If
        End Sub

        'Evento che si scatena all'attivazione della form
        Private Sub frm_FormActivated(ByVal sender As System.Object, ByVal e As System.EventArgs)
            'disattivo tutti gli altri pulsanti
            For Each myToolStripButton As ToolStripButton In m_frmHelp.tsForms.Items
                ' Every item in tsForms is cast to ToolStripButton. All are unchecked so that only
                ' the activated window's button stays checked.
                myToolStripButton.Checked = False
            Next

            'attivo il pulsante della finestra
            sender.tag.tag.Checked = True
        End Sub

#End Region

#End Region

#Region "Eventi del controllo padre"

        ''' <summary>
        ''' The tree's own sender is forwarded unchanged, not this form.
        ''' </summary>
        Private Sub m_frmControlPanel_tvMenu_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles m_frmControlPanel.tvMenu_NodeMouseDoubleClick
            'chiamo l'evento padre
            RaiseEvent tvMenu_NodeMouseDoubleClick(sender, e)
        End Sub

#Region "m_frmHelp"

        Private Sub myApplications_Hide() Handles m_frmHelp.Applications_Hide
            ' MenuApplications is reset first so the layout is restored before listeners hear of
            ' the hide.
            MenuApplications = False
            RaiseEvent Applications_Hide()
        End Sub

        Private Sub myAssistant_Hide() Handles m_frmHelp.Assistant_Hide
            ' MenuAssistant is reset first so the assistant controls are hidden before the event
            ' is raised.
            MenuAssistant = False
            RaiseEvent Assistant_Hide()
        End Sub

        Private Sub myAssistant_LogVisibleChange(ByVal visible As Boolean) Handles m_frmHelp.Assistant_LogVisibleChange
            RaiseEvent Assistant_LogVisibleChange(visible)
        End Sub

        Private Sub myAssistant_VolumeChange(ByVal volume As Integer) Handles m_frmHelp.Assistant_VolumeChange
            RaiseEvent Assistant_VolumeChange(volume)
        End Sub

        Private Sub myAssistant_VoiceChange(ByVal voice As String) Handles m_frmHelp.Assistant_VoiceChange
            RaiseEvent Assistant_VoiceChange(voice)
        End Sub

#End Region

#End Region

    End Class
End Namespace
