' Edits one forward agent record in an MDI child window, with its main details, a grid of site
' addresses and a grid of contacts. CreateNew opens the window empty, while open checks the other
' MDI windows so one record is not shown twice. Load sets read or write mode from the user's
' category rights, then sets up menus, grids and combos, and loads the data only for an existing
' record. Address and contact windows are kept in FenetresEnfants and send their results back
' through their Closing handlers, which add or update entries here. Filter edits restart a timer
' whose tick offers to save pending changes before the grid is redisplayed, and closing this
' window first closes every child window and then offers to save.
Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.Collections.Generic
Imports System.Data

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Imports DRADEREX.DataBase
Imports DRADEREX.DocumentTools
Imports DRADEREX.TOOLS

Imports SPM.PRINTING

Imports SPM_Core.Module1
Imports SPM_Core.Files

Imports TalvoVia.Security
Imports TalvoVia.Third
Imports TalvoVia
Imports TalvoVia.Access
Imports TalvoVia.ReportTools

Imports SPM.MODULE1

Imports COMMUN

Partial Public Class FRM_ForwardAgent
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument

#Region "Propriétés spécifiques"

#Region "Initialisation de la fenêtre"

    '***** Commentaire *****
    '*
    '*    Nom de la fonction   :    CreateNew                                  
    '*    Description          :    Crée une nouvelle fenêtre et l'affiche           
    '*    Paramètres d'entrée  :    --                                           
    '*    Paramètres de sortie :    La fenêtre créée                                                 
    '*    Date de création     :    07/10/2004                                               
    '*    Dates de modifs      :    --/--/----                                               
    '*                              --/--/----                                               
    '*                              --/--/----                                               
    '***********************
    Public Shared Function CreateNew() As FRM_ForwardAgent
        ' The window starts in C_OPEN_INIT mode with IDTiers set to K_DEFAUT_ID. Several handlers
        ' below compare ForwardAgent.IDTiers with K_DEFAUT_ID to treat a record that has no saved
        ' identifier differently: they skip the lazy loads and the server duplicate check, and
        ' they force a save prompt.
        Dim FRM As New FRM_ForwardAgent
        FRM.Mode = C_OPEN_INIT
        FRM.IDTiers = K_DEFAUT_ID

        ' Show is called directly instead of through open, so a new record never goes through the
        ' duplicate-window check. MdiParent must be set first, because open walks
        ' MdiParent.MdiChildren.
        FRM.MdiParent = m_MDI
        FRM.Show()

        Return FRM
    End Function

    '***** Commentaire *****
    '*
    '*    Nom de la fonction   :    FRM_ForwardAgent_Activated                                  
    '*    Description          :    Evènement lié au fait que la fenêtre soit activée           
    '*    Paramètres d'entrée  :    Evènement standard                                           
    '*    Paramètres de sortie :    --                                                 
    '*    Date de création     :    07/10/2004                                               
    '*    Dates de modifs      :    --/--/----                                               
    '*                              --/--/----                                               
    '*                              --/--/----                                               
    '***********************
    Private Sub FRM_ForwardAgent_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
    End Sub

    '***** Commentaire *****
    '*
    '*    Nom de la fonction   :    open                                  
    '*    Description          :    Ouvre la fenètre en validant que cette dernière n'est 
    '*                              pas déjà ouverte                                                    
    '*    Paramètres d'entrée  :    --                                                
    '*    Paramètres de sortie :    Boolean                                                  
    '*    Date de création     :    07/10/2004                                               
    '*    Dates de modifs      :    --/--/----                                               
    '*                              --/--/----                                               
    '*                              --/--/----                                               
    '***********************
    Public Function open() As Boolean
        Dim ChildItem As Form
        Dim MASTER As FRM_ForwardAgent

        ' Looks at each MDI sibling that is another FRM_ForwardAgent with the same IDTiers, and
        ' there are three outcomes. If that window has the same FenParent, this instance is
        ' dropped and False is returned. If the parents differ but both windows are read-only, the
        ' existing window takes this one's parent and False is returned. Otherwise the existing
        ' window is closed and the loop goes on. Callers register the window as a child only when
        ' the result is True.
        For Each ChildItem In Me.MdiParent.MdiChildren

            If TypeOf ChildItem Is FRM_ForwardAgent And ChildItem IsNot Me Then
                MASTER = ChildItem
                ' Windows are matched only by IDTiers. Two unsaved windows that both hold
                ' K_DEFAUT_ID therefore count as the same record here.
                If MASTER.ForwardAgent.IDTiers = Me.ForwardAgent.IDTiers Then
                    If MASTER.FenParent Is Me.FenParent Then
                        ChildItem = Nothing
                        ' This instance is disposed before the existing window is brought forward.
                        ' The immediate return of False tells the caller not to add it to its
                        ' child list.
                        Me.Dispose()
                        MASTER.Activate()

                        ' A minimized window is restored so that activating it actually shows it
                        ' to the user.
                        If MASTER.WindowState = FormWindowState.Minimized Then
                            MASTER.WindowState = FormWindowState.Normal
                        End If

                        Return False

                    Else
                        ' One window can serve the new parent only when both windows are
                        ' read-only; taking over FenParent hands the existing window to the new
                        ' caller. If either window can write, the existing one is closed and this
                        ' one replaces it.
                        If MASTER.ModeOuverture = C_OPEN_READ And Me.ModeOuverture = C_OPEN_READ Then
                            MASTER.FenParent = Me.FenParent
                            ChildItem = Nothing
                            Me.Dispose()
                            MASTER.Activate()

                            If MASTER.WindowState = FormWindowState.Minimized Then
                                MASTER.WindowState = FormWindowState.Normal
                            End If

                            Return False
                        Else
                            ' Close runs the other window's Closing handler, which may ask to save
                            ' its changes. The loop then carries on with the remaining siblings.
                            MASTER.Close()
                        End If
                    End If

                Else
                End If

            End If

        Next

        ChildItem = Nothing
        ' Reached when no matching window was kept. This instance is shown and True is returned,
        ' so the caller adds it to its child list.
        Me.Show()

        Return True

    End Function

    '***** Commentaire *****
    '*
    '*    Nom de la fonction   :    FRM_ForwardAgent_Load                                  
    '*    Description          :    Evènement lié au chargement de la fenêtre        
    '*    Paramètres d'entrée  :    Evènement standard Load                          
    '*    Paramètres de sortie :    --   
    '*    Date de création     :    07/08/2009                                        
    '*    Dates de modifs      :    --/--/----                                       
    '*                              --/--/----                                               
    '*                              --/--/----                                               
    '***********************
    Private Sub FRM_ForwardAgent_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '1. Démarrage du chargement :
        '****************************
        ChargementEnCours = True
        ' DebutAttente is paired with FinAttente at the end of the method, so the wait state
        ' covers the whole load. InitStyle is given the whole form before any control-specific
        ' setup runs.
        DebutAttente()
        InitStyle(Me)

        Dim I As Integer = 0
        Dim drw_CurRow As DataRow

        '2. Récupération des droits de l'utilisateur lié à cette fenêtre :
        '*****************************************************************
        If ModeOuverture <> C_OPEN_INIT Then

            ' Skipped for a new record, so it stays in C_OPEN_INIT. Only the CATEGORIES row
            ' labelled Category_ForwardAgent counts: a true MODIFIER gives C_OPEN_WRITE and a
            ' false one gives C_OPEN_READ. With no such row the mode keeps its previous value;
            ' with several such rows the last one wins.
            For I = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1

                drw_CurRow = DroitsUtilisateur.Tables("CATEGORIES").Rows(I)

                Select Case drw_CurRow("LIBELLE")

                    Case "Category_ForwardAgent"
                        If CBool(DroitsUtilisateur.Tables("CATEGORIES").Rows(I)("MODIFIER")) = True Then
                            ModeOuverture = C_OPEN_WRITE
                        Else : ModeOuverture = C_OPEN_READ
                        End If
                End Select

                drw_CurRow = Nothing

            Next

        End If

        '3. Initialisation des champs obligatoires :
        '********************************************
        InitChampsObligatoires()

        '4. Initialisations diverses et variées :
        '*****************************************
        InitMenuExtender(MenuExtender1)
        AfficheIcones()
        MiseEnFormeSpread()
        InitMenus()
        ' InitModeOuverture runs after the menus and the spread layout are set up and before the
        ' combos are filled, using the mode just computed from the rights.
        InitModeOuverture()
        InitCombos()

        ' Only an existing record loads its data. A new record opens with empty fields, and the
        ' site and contact tabs load lazily later.
        If ModeOuverture <> C_OPEN_INIT Then
            AfficheInfosTransitaire()
        End If

        '5. Fin du chargement :
        '**********************
        FinAttente()
        ' Reset only here, after FinAttente, so the flag stays True for the whole setup.
        ChargementEnCours = False

    End Sub

    '***** Commentaire *****
    '*
    '*    Nom de la fonction   :    FRM_ForwardAgent_Closing                                  
    '*    Description          :    Evènement lié à la fermeture de la fenetre     
    '*    Paramètres d'entrée  :    Evènement standard
    '*    Paramètres de sortie :    --   
    '*    Date de création     :    07/10/2004                                               
    '*    Dates de modifs      :    --/--/----                                               
    '*                              --/--/----                                               
    '*                              --/--/----                                               
    '***********************
    Private Sub FRM_ForwardAgent_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        '1. Fermeture des fenêtres enfants :
        '***********************************
        For Each FRM As Form In FenetresEnfants
            ' Each child window is activated and closed in turn. If a child ends with DialogResult
            ' Abort, this close is cancelled and this window is also marked Abort, so a window
            ' closing this one can detect the refusal the same way.
            FRM.Activate()
            FRM.Close()

            If FRM.DialogResult = DialogResult.Abort Then
                e.Cancel = True
                Me.DialogResult = Windows.Forms.DialogResult.Abort
                Exit Sub
            End If

        Next

        ' Brings this window back to the front after its children have closed, so the save prompt
        ' appears over it.
        Me.Activate()

        ' The prompt appears only when Changement is set. DialogResult is first set to No, so
        ' answering No closes with No. Yes saves the record and closes with Yes, or cancels with
        ' Abort if the save fails. Cancel keeps the window open with Abort. With no pending
        ' change, DialogResult is left as it was.
        If Changement = True Then

            '2. Proposition d'enregistrer les modifications
            '**********************************************
            Me.DialogResult = DialogResult.No
            Dim Rep As DialogResult = MessageBox.Show(ressource.GetString("Question_SaveBeforeClosing"), ressource.GetString("Title_ForwardAgent"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

            If Rep = Windows.Forms.DialogResult.Yes Then

                ' Called with False here, whereas the in-window saves triggered by tabs, timers,
                ' the show-all item and the address handler pass True.
                If EnregistreForwardAgent(False) = False Then
                    e.Cancel = True
                    Me.DialogResult = Windows.Forms.DialogResult.Abort
                Else
                    Me.DialogResult = Windows.Forms.DialogResult.Yes
                End If

            ElseIf Rep = Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
                Me.DialogResult = Windows.Forms.DialogResult.Abort
            End If

        End If

    End Sub

    '***** Commentaire *****
    '*
    '*    Nom de la fonction   :    FRM_ADDRESS_Closing                                  
    '*    Description          :    Evènement lié à la fermeture de la fenêtre ADDRESS       
    '*    Paramètres d'entrée  :    Evènement standard
    '*    Paramètres de sortie :    --   
    '*    Date de création     :    07/10/2004                                               
    '*    Dates de modifs      :    --/--/----                                               
    '*                              --/--/----                                               
    '*                              --/--/----                                               
    '***********************
    Private Sub FRM_ADDRESS_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

        ' Attached by the new-address and modify-address menu items, and it acts only when the
        ' address window closed with Yes. The edited address comes from FRM.Coordonnees, and
        ' FRM.indexCoordonnee names its slot in the Coordonnees array.
        Dim FRM As FRM_Address = sender
        Dim coord As CCoordonnees = FRM.Coordonnees
        Dim j As Integer
        Dim i As Integer
        Dim typeouv As SPM_Core.Module1.ModeOuverture
        Dim VERIF As Boolean

        If FRM.DialogResult = Windows.Forms.DialogResult.Yes Then

            ' Local duplicate check on the site name. A row with the same name but a different
            ' stored index counts as a clash, so an address edited without renaming does not clash
            ' with itself. For example, with rows "North" at index 0 and "South" at index 1,
            ' renaming index 1 to "North" sets VERIF.
            For j = 0 To FPS_SITE_ADDRESS_Sheet1.RowCount - 1
                If FPS_SITE_ADDRESS_Sheet1.Cells(j, FPS_COL_FORWARDAGENT_SITE_NAME).Value = coord.NomSite And FPS_SITE_ADDRESS_Sheet1.Cells(j, FPS_COL_FORWARDAGENT_SITE_INDEX).Value <> FRM.indexCoordonnee Then
                    VERIF = True
                    Exit For
                End If
            Next

            ' The server check runs only when the grid check passed and the record already has a
            ' saved identifier. If a principal coordinate exists, the user is first asked to save.
            ' Answering No or a failed save leaves the handler before the address is added, and
            ' e.Cancel stays False.
            If VERIF = False And Not (Me.ForwardAgent.IDTiers = K_DEFAUT_ID) Then

                If Me.ForwardAgent.Coordonnees IsNot Nothing Then
                    For i = 0 To Me.ForwardAgent.Coordonnees.GetUpperBound(0)
                        ' The loop stops at the first COORDONNEE_PRINCIPALE entry once the save
                        ' succeeds, so the user is asked at most once.
                        If Me.ForwardAgent.Coordonnees(i).Type = COORDONNEE_PRINCIPALE Then
                            If MessageBox.Show(ressource.GetString("Question_SaveChanges"), ressource.GetString("Title_ForwardAgent"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                                Exit Sub

                            Else

                                If EnregistreForwardAgent(True) = False Then
                                    Exit Sub

                                Else
                                    Exit For
                                End If

                            End If
                        End If
                    Next
                End If

                DebutAttente()
                Try
                    ' The server is asked whether this coordinate's id, site name and type already
                    ' exist for this record's IDTiers. If it throws, an error window shows the
                    ' message and the stack trace.
                    VERIF = webCoord.DejaPresent(coord.IDCoord, coord.NomSite, coord.Type, Me.ForwardAgent.IDTiers)
                Catch ex As Exception
                    Dim frmErr As New FRM_Erreur(ressource.GetString("Error_CheckingAddress"), ex.Message & Chr(13) & ex.StackTrace, ressource.GetString("Title_Address"), FRM_Erreur.MessageErreurIcone.Error)
                    frmErr.ShowDialog()
                    frmErr.Dispose()
                End Try

                FinAttente()

            End If

            ' Without a clash, the address window's mode decides what happens. C_OPEN_INIT appends
            ' the coordinate, and C_OPEN_WRITE replaces the one at indexCoordonnee. Any other mode
            ' changes nothing.
            If VERIF = False Then
                typeouv = FRM.ModeOuverture
                Select Case typeouv
                    Case C_OPEN_INIT
                        AjouterCoordonnee(coord)
                    Case C_OPEN_WRITE
                        ModifierCoordonnee(FRM.indexCoordonnee, coord)
                End Select

            Else
                Dim FRMErreur As New FRM_InfoErreur(ressource.GetString("Title_Address"), ressource.GetString("Error_ExistingAddress"), 0, FRM_InfoErreur.MessageErreurIcone.Warning)
                FRMErreur.ShowDialog()
                FRMErreur.Dispose()
                ' Cancelling the close keeps the address window open after the warning, so the
                ' user can change the site name and confirm again.
                e.Cancel = True
            End If

        End If

        coord = Nothing

    End Sub

    '*****************************
    '*    Nom de la fonction   :    FRM_CONTACT_Closing                                  
    '*    Description          :    Evènement lié à la fermeture de la fenêtre CONTACT       
    '*    Paramètres d'entrée  :    Evènement standard
    '*    Paramètres de sortie :    --   
    '*    Date de création     :    20/04/2007                                               
    '*    Dates de modifs      :    --/--/----                                               
    '*                              --/--/----                                               
    '*                              --/--/----                                               
    '*****************************
    Public Sub FRM_CONTACT_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

        Dim FRM As FRM_Contact
        Dim CONTACT As CContact

        FRM = sender

        ' Only a Yes result is applied. The index K_CONTACT_NEW marks a new contact to append, and
        ' any other index names the contact to update. Unlike addresses, contacts get no duplicate
        ' check here.
        If FRM.DialogResult = Windows.Forms.DialogResult.Yes Then
            CONTACT = FRM.GetContact
            If FRM.GetindexContact = K_CONTACT_NEW Then
                AjouterContact(CONTACT)
            Else
                ModifierContact(FRM.GetindexContact, CONTACT)
            End If
        End If

    End Sub

#End Region

#Region "Gestion des évènements"

    '***** Commentaire *****
    '*
    '*    Nom de la fonction   :    PCT_WEB_Click                                  
    '*    Description          :    se connecter au site web       
    '*    Paramètres d'entrée  :    Evènement standard
    '*    Paramètres de sortie :    --   
    '*    Date de création     :    10/06/2007                                              
    '*    Dates de modifs      :    --/--/----                                               
    '*                              --/--/----                                               
    '*                              --/--/----                                               
    '***********************
    Private Sub PCT_WEB_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PCT_WEB.Click
        Try
            ' Whatever is in the website box is passed to the shell to open. Any exception, such
            ' as one for an empty box, ends in the Error_BadURL message instead of propagating.
            System.Diagnostics.Process.Start(TBX_MAIN_WEBSITE.Text)
        Catch ex As Exception
            MessageBox.Show(ressource.GetString("Error_BadURL"))
        End Try
    End Sub

    '***** Commentaire *****
    '*
    '*    Nom de la fonction   :    PCT_MAIL_Click                                  
    '*    Description          :    envoyer un mail        
    '*    Paramètres d'entrée  :    Evènement standard
    '*    Paramètres de sortie :    --   
    '*    Date de création     :    10/06/2007                                              
    '*    Dates de modifs      :    --/--/----                                               
    '*                              --/--/----                                               
    '*                              --/--/----                                               
    '***********************
    Private Sub PCT_MAIL_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PCT_MAIL.Click
        ' The mail box text is handed to OuvreMail as it stands, with no check in this handler.
        OuvreMail(TBX_MAIN_MAIL.Text)
    End Sub

    '***** Commentaire *****
    '*
    '*    Nom de la fonction   :    TAB_ADDRESS_SelectedIndexChanged                                  
    '*    Description          :    Onglet gérant les coordonnées       
    '*    Paramètres d'entrée  :    Evènement standard
    '*    Paramètres de sortie :    --   
    '*    Date de création     :    07/10/2004                                               
    '*    Dates de modifs      :    --/--/----                                               
    '*                              --/--/----                                               
    '*                              --/--/----                                               
    '***********************
    Private Sub TAB_ADDRESS_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TAB_ADDRESS.SelectedIndexChanged

        ' The tab is chosen by control name, so renaming the tab pages breaks both branches.
        Select Case TAB_ADDRESS.SelectedTab.Name

            Case "TAB_SITE_ADDRESS"
                ' The site grid loads once, on the first visit, and only for a saved record.
                ' TABSITEDejaActive prevents later reloads that would discard grid edits.
                If TABSITEDejaActive = False And ForwardAgent.IDTiers <> K_DEFAUT_ID Then
                    AfficheInfosCoord()
                    TABSITEDejaActive = True
                End If

            Case "TAB_CONTACT"
                ' Before contacts can be used, pending address changes or an unsaved record must
                ' be saved. Answering No switches back to CurrentTabPage, which raises this
                ' handler again for that tab, and then exits before CurrentTabPage is updated. A
                ' failed save exits while still on the contact tab.
                If ChangementCoordSite = True Or ChangementCoordPrinc = True Or ForwardAgent.IDTiers = K_DEFAUT_ID Then

                    If MessageBox.Show(ressource.GetString("Question_SaveChanges"), ressource.GetString("Title_ForwardAgent"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                        TAB_ADDRESS.SelectedIndex = CurrentTabPage
                        Exit Sub

                    Else

                        If EnregistreForwardAgent(True) = False Then
                            Exit Sub

                        End If

                    End If
                End If

                ' Checked after the possible save above, so a record saved just now can have its
                ' contacts loaded on this same visit.
                If TABCONTACTDejaActive = False And ForwardAgent.IDTiers <> K_DEFAUT_ID Then
                    AfficheInfosContact()
                    TABCONTACTDejaActive = True
                End If
        End Select

        ' Remembers the tab just entered so a refused switch can return to it.
        CurrentTabPage = TAB_ADDRESS.SelectedIndex

    End Sub

    Private Sub TBX_CODE_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TBX_CODE.KeyPress
        ' A double quote typed into the code box is swallowed. Text pasted into the box does not
        ' raise KeyPress, so this handler does not filter it.
        If e.KeyChar = """" Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Shared by both filter grids. It is attached to the editing control when a cell enters edit
    ''' mode and removed when it leaves, so it acts only while a filter cell is being edited.
    ''' </summary>
    Private Sub FPS_FILTRE_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = """" Then
            e.Handled = True
        End If
    End Sub

    Private Sub FPS_CONTACT_FILTRE_EditModeOn(ByVal sender As Object, ByVal e As System.EventArgs) Handles FPS_CONTACT_FILTRE.EditModeOn
        AddHandler FPS_CONTACT_FILTRE.EditingControl.KeyPress, AddressOf FPS_FILTRE_KeyPress
    End Sub

    Private Sub FPS_SITE_ADDRESS_FILTRE_EditModeOn(ByVal sender As Object, ByVal e As System.EventArgs) Handles FPS_SITE_ADDRESS_FILTRE.EditModeOn
        AddHandler FPS_SITE_ADDRESS_FILTRE.EditingControl.KeyPress, AddressOf FPS_FILTRE_KeyPress
    End Sub

    Private Sub FPS_CONTACT_FILTRE_EditModeOff(ByVal sender As Object, ByVal e As System.EventArgs) Handles FPS_CONTACT_FILTRE.EditModeOff
        RemoveHandler FPS_CONTACT_FILTRE.EditingControl.KeyPress, AddressOf FPS_FILTRE_KeyPress
    End Sub

    Private Sub FPS_SITE_ADDRESS_FILTRE_EditModeOff(ByVal sender As Object, ByVal e As System.EventArgs) Handles FPS_SITE_ADDRESS_FILTRE.EditModeOff
        RemoveHandler FPS_SITE_ADDRESS_FILTRE.EditingControl.KeyPress, AddressOf FPS_FILTRE_KeyPress
    End Sub

    Private Sub ComboSpreadContactDepartmentFiltre_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Each filter change restarts the timer with K_TIMER_FILTER. A burst of changes therefore
        ' leads to one reload, once the interval passes with no further change. The handlers below
        ' do the same for the other filter combos.
        Timer_Contact.Stop()
        Timer_Contact.Interval = K_TIMER_FILTER
        Timer_Contact.Start()
    End Sub

    Private Sub ComboSpreadContactDefaultFiltre_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Timer_Contact.Stop()
        Timer_Contact.Interval = K_TIMER_FILTER
        Timer_Contact.Start()
    End Sub

    Private Sub FPS_CONTACT_FILTRE_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles FPS_CONTACT_FILTRE.ButtonClicked
        ' Only check-box buttons in the filter grid count as a filter change; clicks on other
        ' editor buttons do not restart the timer.
        If TypeOf e.EditingControl Is FarPoint.Win.FpCheckBox Then
            Timer_Contact.Stop()
            Timer_Contact.Interval = K_TIMER_FILTER
            Timer_Contact.Start()
        End If
    End Sub

    Private Sub FPS_CONTACT_FILTRE_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles FPS_CONTACT_FILTRE.EditChange
        Timer_Contact.Stop()
        Timer_Contact.Interval = K_TIMER_FILTER
        Timer_Contact.Start()
    End Sub

    Private Sub ComboSpreadSiteDefaultFiltre_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Timer_Site.Stop()
        Timer_Site.Interval = K_TIMER_FILTER
        Timer_Site.Start()
    End Sub

    Private Sub ComboSpreadSiteCurrencyFiltre_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Timer_Site.Stop()
        Timer_Site.Interval = K_TIMER_FILTER
        Timer_Site.Start()
    End Sub

    Private Sub ComboSpreadSiteVATFiltre_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Timer_Site.Stop()
        Timer_Site.Interval = K_TIMER_FILTER
        Timer_Site.Start()
    End Sub

    Private Sub FPS_SITE_ADDRESS_FILTRE_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles FPS_SITE_ADDRESS_FILTRE.ButtonClicked
        If TypeOf e.EditingControl Is FarPoint.Win.FpCheckBox Then
            Timer_Site.Stop()
            Timer_Site.Interval = K_TIMER_FILTER
            Timer_Site.Start()
        End If
    End Sub

    Private Sub FPS_SITE_FILTRE_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles FPS_SITE_ADDRESS_FILTRE.EditChange
        Timer_Site.Stop()
        Timer_Site.Interval = K_TIMER_FILTER
        Timer_Site.Start()
    End Sub

    '***** Commentaire *****
    '*
    '*    Nom de la fonction   :    Timer_Site_Tick                                  
    '*    Description          :    Réaffichage des filtres       
    '*    Paramètres d'entrée  :    Evènement standard
    '*    Paramètres de sortie :    --   
    '*    Date de création     :    07/10/2004                                               
    '*    Dates de modifs      :    --/--/----                                               
    '*                              --/--/----                                               
    '*                              --/--/----                                               
    '***********************
    Private Sub Timer_Site_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer_Site.Tick
        ' Stopping first makes each burst of filter changes produce a single tick. If site changes
        ' are pending, answering No or a failed save exits without redisplaying, so the new filter
        ' takes effect only after the pending changes are saved.
        Timer_Site.Stop()

        If ChangementCoordSite = True Then
            If MessageBox.Show(ressource.GetString("Question_SaveChanges"), ressource.GetString("Title_ForwardAgent"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                Exit Sub

            Else

                If EnregistreForwardAgent(True) = False Then
                    Exit Sub

                End If

            End If

        End If

        AfficheInfosCoord()
    End Sub

    Private Sub Timer_Contact_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer_Contact.Tick
        ' The contact counterpart of the site tick, guarded by ChangementContact instead of
        ' ChangementCoordSite before the contacts are redisplayed.
        Timer_Contact.Stop()

        If ChangementContact = True Then
            If MessageBox.Show(ressource.GetString("Question_SaveChanges"), ressource.GetString("Title_ForwardAgent"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                Exit Sub

            Else

                If EnregistreForwardAgent(True) = False Then
                    Exit Sub

                End If

            End If

        End If

        AfficheInfosContact()
    End Sub

    '***** Commentaire *****
    '*
    '*    Nom de la fonction   :    FPS_SITE_ADDRESS_ColumnWidthChanged                                  
    '*    Description          :    Largeur de la colonne modfiée       
    '*    Paramètres d'entrée  :    Evènement standard
    '*    Paramètres de sortie :    --   
    '*    Date de création     :    07/10/2004                                               
    '*    Dates de modifs      :    --/--/----                                               
    '*                              --/--/----                                               
    '*                              --/--/----                                               
    '***********************
    Private Sub FPS_SITE_ADDRESS_ColumnWidthChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ColumnWidthChangedEventArgs) Handles FPS_SITE_ADDRESS.ColumnWidthChanged

        ' Copies each resized column's width to the same column index in the filter sheet, keeping
        ' every filter cell lined up above its data column. Only the FirstColumn of each extent is
        ' copied.
        For Each oExtents As ColumnWidthChangeExtents In e.ColumnList
            FPS_SITE_ADDRESS_FILTRE_Sheet1.Columns(oExtents.FirstColumn).Width = FPS_SITE_ADDRESS_Sheet1.Columns(oExtents.FirstColumn).Width
        Next

    End Sub

    '***** Commentaire *****
    '*
    '*    Nom de la fonction   :    FPS_SITE_ADDRESS_FILTRE_ColumnWidthChanged                                  
    '*    Description          :    Largeur de la colonne modfiée (filtre)       
    '*    Paramètres d'entrée  :    Evènement standard
    '*    Paramètres de sortie :    --   
    '*    Date de création     :    07/10/2004                                               
    '*    Dates de modifs      :    --/--/----                                               
    '*                              --/--/----                                               
    '*                              --/--/----                                               
    '***********************
    Private Sub FPS_SITE_ADDRESS_FILTRE_ColumnWidthChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ColumnWidthChangedEventArgs) Handles FPS_SITE_ADDRESS_FILTRE.ColumnWidthChanged

        For Each oExtents As ColumnWidthChangeExtents In e.ColumnList
            ' The reverse copy, from the filter sheet to the data sheet, so resizing either grid
            ' keeps the pair aligned.
            FPS_SITE_ADDRESS_Sheet1.Columns(oExtents.FirstColumn).Width = FPS_SITE_ADDRESS_FILTRE_Sheet1.Columns(oExtents.FirstColumn).Width
        Next

    End Sub

    '***** Commentaire *****
    '*
    '*    Nom de la fonction   :    FPS_CONTACT_ColumnWidthChanged                                  
    '*    Description          :    Largeur de la colonne modfiée       
    '*    Paramètres d'entrée  :    Evènement standard
    '*    Paramètres de sortie :    --   
    '*    Date de création     :    07/10/2004                                               
    '*    Dates de modifs      :    --/--/----                                               
    '*                              --/--/----                                               
    '*                              --/--/----                                               
    '***********************
    Private Sub FPS_CONTACT_ColumnWidthChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ColumnWidthChangedEventArgs) Handles FPS_CONTACT.ColumnWidthChanged

        For Each oExtents As ColumnWidthChangeExtents In e.ColumnList
            ' The same width copy for the contact grid and its filter sheet.
            FPS_CONTACT_FILTRE_Sheet1.Columns(oExtents.FirstColumn).Width = FPS_CONTACT_Sheet1.Columns(oExtents.FirstColumn).Width
        Next

    End Sub

    '***** Commentaire *****
    '*
    '*    Nom de la fonction   :    FPS_CONTACT_FILTRE_ColumnWidthChanged                                  
    '*    Description          :    Largeur de la colonne modfiée (filtre)       
    '*    Paramètres d'entrée  :    Evènement standard
    '*    Paramètres de sortie :    --   
    '*    Date de création     :    07/10/2004                                               
    '*    Dates de modifs      :    --/--/----                                               
    '*                              --/--/----                                               
    '*                              --/--/----                                               
    '***********************
    Private Sub FPS_CONTACT_FILTRE_ColumnWidthChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ColumnWidthChangedEventArgs) Handles FPS_CONTACT_FILTRE.ColumnWidthChanged
        For Each oExtents As ColumnWidthChangeExtents In e.ColumnList
            ' The reverse copy for the contacts, from the filter sheet to the data sheet.
            FPS_CONTACT_Sheet1.Columns(oExtents.FirstColumn).Width = FPS_CONTACT_FILTRE_Sheet1.Columns(oExtents.FirstColumn).Width
        Next
    End Sub

#End Region

#Region "Gestion du menu contextuel"

    '***** Commentaire *****
    '*
    '*    Nom de la fonction   :    CTXMNU_SITE_VIEW_Click                                  
    '*    Description          :    Accéder en direct aux coordonnées       
    '*    Paramètres d'entrée  :    Evènement standard
    '*    Paramètres de sortie :    --   
    '*    Date de création     :    10/06/2007                                              
    '*    Dates de modifs      :    --/--/----                                               
    '*                              --/--/----                                               
    '*                              --/--/----                                             
    '***********************
    Private Sub CTXMNU_SITE_VIEW_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_SITE_VIEW.Click
        ' The coordinate is chosen by the index stored in the active row's hidden index column,
        ' not by row number, so that column must stay in step with the Coordonnees array. The
        ' window opens in Consultation mode and no Closing handler is attached, so nothing from it
        ' flows back here.
        Dim FRM As New FRM_Address(SPM_Core.Module1.ModeOuverture.Consultation, Me.ForwardAgent.Coordonnees(FPS_SITE_ADDRESS_Sheet1.Cells(FPS_SITE_ADDRESS_Sheet1.ActiveRowIndex, FPS_COL_FORWARDAGENT_SITE_INDEX).Value), FPS_SITE_ADDRESS_Sheet1.Cells(FPS_SITE_ADDRESS_Sheet1.ActiveRowIndex, FPS_COL_FORWARDAGENT_SITE_INDEX).Value, TBX_CODE.Text & " - " & TBX_NAME.Text)
        FRM.MdiParent = Me.MdiParent
        FRM.FenetreParent = Me
        ' Added to FenetresEnfants only when open keeps this window, so this form's Closing will
        ' close it first.
        If FRM.open Then
            FenetresEnfants.Add(FRM)
        End If
    End Sub

    '***** Commentaire *****
    '*
    '*    Nom de la fonction   :    CTXMNU_SITE_NEW_Click                                  
    '*    Description          :    Ouvrir l'écran de saisie d'une coordonnée       
    '*    Paramètres d'entrée  :    Evènement standard
    '*    Paramètres de sortie :    --   
    '*    Date de création     :    07/10/2004                                               
    '*    Dates de modifs      :    --/--/----                                               
    '*                              --/--/----                                               
    '*                              --/--/----                                               
    '***********************
    Private Sub CTXMNU_SITE_NEW_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_SITE_NEW.Click

        ' InitErrorProvider clears earlier error marks before the mandatory fields are checked
        ' again. No address window opens until those fields pass.
        InitErrorProvider()

        If VerifChampsObligatoires() Then
            Dim coord As New CCoordonnees

            ' A new coordinate starts as COORDONNEE_LABEL with index K_CONTACT_NEW. The
            ' C_OPEN_INIT mode makes FRM_ADDRESS_Closing append it on Yes.
            coord.Type = COORDONNEE_LABEL
            Dim FRM As New FRM_Address(C_OPEN_INIT, coord, K_CONTACT_NEW, TBX_CODE.Text & " - " & TBX_NAME.Text)

            FRM.MdiParent = Me.MdiParent
            FRM.FenetreParent = Me
            ' This handler is what brings the entered address back into the grid. Without it, the
            ' window's result would never be stored.
            AddHandler FRM.Closing, AddressOf FRM_ADDRESS_Closing
            FRM.Show()

            FenetresEnfants.Add(FRM)
        End If

    End Sub

    '***** Commentaire *****
    '*
    '*    Nom de la fonction   :    CTXMNU_SITE_MODIFY_Click                                  
    '*    Description          :    Ouvrir l'écran de modification d'une coordonnée      
    '*    Paramètres d'entrée  :    Evènement standard
    '*    Paramètres de sortie :    --   
    '*    Date de création     :    07/10/2004                                               
    '*    Dates de modifs      :    --/--/----                                               
    '*                              --/--/----                                               
    '*                              --/--/----                                               
    '***********************
    Private Sub CTXMNU_SITE_MODIFY_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        InitErrorProvider()

        If VerifChampsObligatoires() Then
            ' Opens the active row's coordinate in C_OPEN_WRITE, found by its stored index. On
            ' Yes, FRM_ADDRESS_Closing replaces the entry at that same index.
            Dim FRM As New FRM_Address(C_OPEN_WRITE, Me.ForwardAgent.Coordonnees(FPS_SITE_ADDRESS_Sheet1.Cells(FPS_SITE_ADDRESS_Sheet1.ActiveRowIndex, FPS_COL_FORWARDAGENT_SITE_INDEX).Value), FPS_SITE_ADDRESS_Sheet1.Cells(FPS_SITE_ADDRESS_Sheet1.ActiveRowIndex, FPS_COL_FORWARDAGENT_SITE_INDEX).Value, TBX_CODE.Text & " - " & TBX_NAME.Text)

            FRM.MdiParent = Me.MdiParent
            FRM.FenetreParent = Me
            AddHandler FRM.Closing, AddressOf FRM_ADDRESS_Closing

            ' The Closing handler is attached before open runs. The window is registered as a
            ' child only when open returns True.
            If FRM.open Then
                FenetresEnfants.Add(FRM)
            End If
        End If

    End Sub

    '***** Commentaire *****
    '*
    '*    Nom de la fonction   :    CTXMNU_SITE_DEL_Click                                  
    '*    Description          :    Supprimer les coordonnées sélectionnées   
    '*    Paramètres d'entrée  :    Evènement standard
    '*    Paramètres de sortie :    --   
    '*    Date de création     :    07/10/2004                                               
    '*    Dates de modifs      :    --/--/----                                               
    '*                              --/--/----                                               
    '*                              --/--/----                                               
    '***********************
    Private Sub CTXMNU_SITE_DEL_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_SITE_DEL.Click
        Dim strquestion As String
        Dim nbitems As Integer = 0
        Dim array As ArrayList
        Dim k As Integer

        ' Adds up rows across all selection ranges to choose between the plural question and the
        ' one naming the active row. With no selection the active cell is selected first, so its
        ' row is named and deleted.
        If FPS_SITE_ADDRESS_Sheet1.GetSelections.Length = 0 Then
            FPS_SITE_ADDRESS_Sheet1.AddSelection(FPS_SITE_ADDRESS_Sheet1.ActiveRowIndex, FPS_SITE_ADDRESS_Sheet1.ActiveColumnIndex, 1, 1)
        End If
        For i As Integer = 0 To FPS_SITE_ADDRESS_Sheet1.GetSelections.GetUpperBound(0)
            nbitems = nbitems + FPS_SITE_ADDRESS_Sheet1.GetSelection(i).RowCount
        Next

        If nbitems > 1 Then
            strquestion = ressource.GetString("Question_DeleteSelectedItems")

        Else : strquestion = ressource.GetString("Question_DeleteAddress") & " " & FPS_SITE_ADDRESS_Sheet1.Cells(FPS_SITE_ADDRESS_Sheet1.ActiveRowIndex, FPS_COL_FORWARDAGENT_SITE_NAME).Value & " ?"
        End If


        ' The default button is No, so pressing Enter does not delete anything.
        If MessageBox.Show(strquestion, ressource.GetString("Title_Address"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then

            Dim i, j As Integer
            array = New ArrayList

            ' Walks every selected row. Each row removes its coordinate by stored index, records
            ' its grid row number, and clears the site name on every contact that names this site.
            For i = 0 To FPS_SITE_ADDRESS_Sheet1.GetSelections.Length - 1
                For j = FPS_SITE_ADDRESS_Sheet1.GetSelection(i).Row To FPS_SITE_ADDRESS_Sheet1.GetSelection(i).Row + FPS_SITE_ADDRESS_Sheet1.GetSelection(i).RowCount - 1
                    SupprimerCoordonnee(FPS_SITE_ADDRESS_Sheet1.Cells(j, FPS_COL_FORWARDAGENT_SITE_INDEX).Value)
                    array.Add(j)

                    For k = 0 To FPS_CONTACT_Sheet1.RowCount - 1
                        ' Contacts are matched by site name text. Any contact linked to the
                        ' deleted site is left with an empty site instead of being removed.
                        If FPS_CONTACT_Sheet1.Cells(k, FPS_COL_FORWARDAGENT_CONTACT_SITE).Value = FPS_SITE_ADDRESS_Sheet1.Cells(j, FPS_COL_FORWARDAGENT_SITE_NAME).Value Then
                            FPS_CONTACT_Sheet1.Cells(k, FPS_COL_FORWARDAGENT_CONTACT_SITE).Value = ""
                        End If
                    Next

                Next

            Next

            ' Selection ranges can be listed in any order, so the row numbers are sorted and
            ' removed from the highest down. For example, with rows 1 and 3 selected, removing 3
            ' and then 1 hits both targets; removing 1 first would shift the old row 3 to row 2.
            array.Sort()

            For i = array.Count - 1 To 0 Step -1
                FPS_SITE_ADDRESS_Sheet1.Rows(array.Item(i)).Remove()
            Next

            ' With the selection cleared no row is targeted, so viewing and deleting are disabled.
            ' New is re-enabled only once the grid is empty. Each item is touched only when it is
            ' visible.
            FPS_SITE_ADDRESS_Sheet1.ClearSelection()

            If CTXMNU_SITE_VIEW.Visible = True Then CTXMNU_SITE_VIEW.Enabled = False
            If CTXMNU_SITE_DEL.Visible = True Then CTXMNU_SITE_DEL.Enabled = False

            If FPS_SITE_ADDRESS_Sheet1.RowCount = 0 Then
                If CTXMNU_SITE_NEW.Visible = True Then CTXMNU_SITE_NEW.Enabled = True
            End If

            ' Changement is set only when at least one row was removed, which makes closing the
            ' window offer to save.
            If array.Count > 0 Then
                Changement = True
            End If

        End If

    End Sub

    '***** Commentaire *****
    '*
    '*    Nom de la fonction   :    CTXMNU_SITE_DISPLAYALL_Click                                  
    '*    Description          :    Afficher toutes les coordonnées       
    '*    Paramètres d'entrée  :    Evènement standard
    '*    Paramètres de sortie :    --   
    '*    Date de création     :    07/10/2004                                               
    '*    Dates de modifs      :    --/--/----                                               
    '*                              --/--/----                                               
    '*                              --/--/----                                               
    '***********************
    Private Sub CTXMNU_SITE_DISPLAYALL_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_SITE_DISPLAYALL.Click

        ' Asks to save pending site changes before showing all addresses. Answering No or a failed
        ' save leaves the filter and the grid as they were.
        If ChangementCoordSite = True Then
            If MessageBox.Show(ressource.GetString("Question_SaveChanges"), ressource.GetString("Title_ForwardAgent"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                Exit Sub

            Else

                If EnregistreForwardAgent(True) = False Then
                    Exit Sub

                End If

            End If

        End If

        ' The filter sheet is emptied first, and then the grid is redisplayed with True.
        Module1.VideSpreadFiltre(FPS_SITE_ADDRESS_FILTRE_Sheet1)
        AfficheInfosCoord(True)

    End Sub

    '***** Commentaire *****
    '*
    '*    Nom de la fonction   :    FPS_SITE_ADDRESS_CellDoubleClick                                  
    '*    Description          :    Double-cliquer sur un élément de la grille       
    '*    Paramètres d'entrée  :    Evènement standard
    '*    Paramètres de sortie :    --   
    '*    Date de création     :    07/10/2004                                               
    '*    Dates de modifs      :    --/--/----                                               
    '*                              --/--/----                                               
    '*                              --/--/----                                               
    '***********************
    Private Sub FPS_SITE_ADDRESS_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_SITE_ADDRESS.CellDoubleClick
        ' A double-click opens the same read-only consultation window as the View menu item, for
        ' the active row.
        CTXMNU_SITE_VIEW_Click(sender, e)
    End Sub

#End Region

#End Region

End Class
