Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports SPM.Module1
Imports System.ComponentModel
Imports SPM_Core

Public Class FRM_INSPECTIONLIST

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' Commentaires :
    '   La structure (CInspectionList) permet de gérer :
    '       ~ Une fiche d'anomalie 
    '       ~ une liste d'inspection       
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private InspectionList As New TalvoVia.CInspectionList
    Private InspectionListSave As New TalvoVia.CInspectionList
    Private ModeOuverture As SPM_Core.Module1.ModeOuverture
    Private ModeConsultationPartielle As Boolean
    Private TypeInspection As Char              ' 'R' = Receipt, 'F' = Final

    ''' <summary>
    ''' This is the line index set through IndexLigne. open compares it to find a window already
    ''' open for the same line.
    ''' </summary>
    Private IndexLigneReceipt As Integer
    ''' <summary>
    ''' This is the dirty flag, set by every edit and by loading a new list. Closing asks to save
    ''' only when it is True.
    ''' </summary>
    Public Changement As Boolean
    ''' <summary>
    ''' This is the re-entry guard. While True, the control event handlers return at once, so
    ''' changes made from code are not treated as user edits.
    ''' </summary>
    Private ChargementEnCours As Boolean
    Public IDSite As Integer
    Private FenParent As Form
    ''' <summary>
    ''' These are the windows opened from this form; Closing closes each of them first.
    ''' </summary>
    Private FenetresEnfants As New ArrayList

    '*******************************************************************
    'ClassName: FRM_InspectionList
    'Method **New()**
    'Charge le formulaire en 'mode classique'
    '*******************************************************************
    'parameters :
    '   - Aucun.
    'return :
    '   - Aucun.
    'Remarques :
    '*******************************************************************
    Public Sub New()

        MyBase.New()

    End Sub

    '*******************************************************************
    'ClassName: FRM_InspectionList
    'Method **New()**
    'Charge le formulaire en 'mode consultation partielle' pour le N° 
    'd'ordre passé en paramètre
    '*******************************************************************
    'parameters :
    '   - TypeInspection -> Type d'inspection : Réception ? Finale ?
    '   - IDSIte         -> N° du Site
    'return :
    '   - Aucun.
    'Remarques :
    '*******************************************************************
    Public Sub New(ByVal TypeInspection As Char, ByVal IDSIte As Integer, 
                   ByVal ModeConsultationPartielle As Boolean, ByVal pn As String)

        MyBase.New()

        'Cet appel est requis par le Concepteur Windows Form.
        InitializeComponent()

        ' TypeInspection is 'R' or 'F'. Any other character keeps the designer title, and Load
        ' treats it as a receipt.
        Me.ModeConsultationPartielle = ModeConsultationPartielle
        Me.TypeInspection = TypeInspection
        Me.IDSite = IDSIte

        ' Titre de la fenêtre
        Select Case Me.TypeInspection
            Case "R"c
                Me.Text = ressource.GetString("Title_ReceivingCheckList")
            Case "F"c
                Me.Text = ressource.GetString("Title_FinalCheckList")
        End Select

        Me.Text += " - " & pn

    End Sub ' New()

#Region "Evènements..."

    '*******************************************************************
    'ClassName: FRM_INSPECTIONLIST
    'Method **Activated()**  
    '*******************************************************************
    'parameters :
    '   - sender
    '   - e
    'return :
    '   - Aucun.
    '******************************************************************* 
    Private Sub FRM_INSPECTIONLIST_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Activated

    End Sub ' FRM_INSPECTIONLIST_Activated()    

    '*******************************************************************
    'ClassName: FRM_INSPECTIONLIST
    'Method **open()**  
    'Charge la fiche en fonction du type d'inspection de réception
    '*******************************************************************
    'parameters :
    '   - Aucun.
    'return :
    '   - Boolean -> False = Erreur ou fenêtre déjà ouverte
    'Remarques : 
    '   - 
    '*******************************************************************
    Public Function open() As Boolean

        ' DECLARATION DES VARIABLES

        Dim child As Form
        Dim fi As FRM_INSPECTIONLIST

        ' DEBUT DE LA PROCEDURE

        ' Avant d'ouvrir la fenêtre, on vérifie si elle n'est pas déjà ouverte
        For Each child In Me.MdiParent.MdiChildren
            ' Windows are matched on IndexLigne only, and MdiParent must be set before calling.
            ' When a match is found, this instance is disposed, the existing window is brought
            ' forward and the function returns False. True means this window was shown.
            If TypeOf child Is FRM_INSPECTIONLIST And Not child Is Me Then
                fi = child
                If fi.IndexLigneReceipt = IndexLigneReceipt Then

                    If fi.ModeOuverture <> ModeOuverture Then
                        ' The existing window takes the requested mode and reapplies its control
                        ' states before it is activated.
                        fi.ModeOuverture = ModeOuverture
                        fi.InitModeOuverture()
                        child = Nothing
                        Me.Dispose()
                        fi.Activate()
                        Exit Function
                    Else
                        child = Nothing
                        Me.Dispose()
                        fi.Activate()
                        Exit Function
                    End If
                End If
            End If
        Next
        child = Nothing

        ' La fenêtre n'est pas déjà ouverte. on continue

        ' Affichage de la fenêtre
        Me.Show()

        Return True

    End Function ' open()

    '*******************************************************************
    'ClassName: FRM_INSPECTIONLIST
    'Method **FRM_INSPECTIONLIST_Load()** 
    '*******************************************************************
    'parameters :
    '   - sender
    '   - e
    'return :
    '   - Aucun.
    'Remarques : 
    '   - 
    '******************************************************************* 
    Private Sub FRM_INSPECTIONLIST_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        DebutAttente()

        ' While this flag is set, the CheckedChanged handlers return at once. Filling the controls
        ' below therefore neither marks the form as changed nor stamps the current user and time
        ' over the stored discrepancy and correction.
        ChargementEnCours = True

        ' Initialisation du style des contrôles de la fiche
        InitStyle(Me)

        ' Initialisation du format des Champs Date des DateTimePicker
        Call InitFormatDateHeure_DTP_Date()

        With Me
            ' "F" labels the choices as delivery to customer or return to stock; any other type
            ' labels them as return to vendor or entry in stock. In both cases RDB_STOCK.Checked
            ' is what is stored in EntreeEnStock.
            If .TypeInspection = "F"c Then
                .RDB_RETURN.Text = ressource.GetString("Various_DeliveryToCustomer")
                .RDB_STOCK.Text = ressource.GetString("Various_ReturnToStock")
            Else
                .RDB_RETURN.Text = ressource.GetString("Various_ReturnToVendor")
                .RDB_STOCK.Text = ressource.GetString("Various_EnterInStock")
            End If
        End With

        ' Order matters here. The columns must exist before the lines are filled, and the hidden
        ' DEFAULT and NEUTRAL cells must be filled before InitModeOuverture and AfficheInfos,
        ' which both call isDiscrepancy on them.
        MiseEnFormeSpread()

        ' An IDInspectionList of 0 means a new list. The default lines are loaded and the form
        ' counts as changed, so closing asks to save even if nothing was touched.
        If Me.InspectionList.IDInspectionList <> 0 Then
            RempliSpreadWithExisting()
        Else
            RempliSpread()
            Changement = True
        End If

        GetGeneralInfos()
        Call InitModeOuverture()

        Call AfficheInfos()

        ChargementEnCours = False

        FinAttente(False)

    End Sub ' FRM_INSPECTIONLIST_Load()

    '*******************************************************************
    'ClassName: FRM_INSPECTIONLIST
    'Method **FRM_INSPECTIONLIST_Closing()** 
    'Traitement lorsque la fenêtre se ferme
    '*******************************************************************
    'parameters :
    '   - sender
    '   - e
    'return :
    '   - Aucun.
    'Remarques : 
    '   - 
    '******************************************************************* 
    Private Sub FRM_INSPECTIONLIST_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        ' Windows opened from this form, such as the number selector, are closed first. If one of
        ' them ends with Abort, this form stays open and also returns Abort.
        For Each ff As Form In FenetresEnfants

            ' Activating first brings the child forward, so a prompt it shows while closing
            ' appears in front.
            ff.Activate()
            ff.Close()
            If ff.DialogResult = Windows.Forms.DialogResult.Abort Then
                e.Cancel = True
                Me.DialogResult = Windows.Forms.DialogResult.Abort
                Exit Sub
            End If
        Next

        ' The outcome reaches the caller through DialogResult. OK means the answers were copied
        ' into InspectionList, No means the changes are dropped and the form closes, and Abort
        ' means the form stays open.
        If Changement Then

            Dim Rep As DialogResult

            ' This default is kept when the user answers No.
            Me.DialogResult = Windows.Forms.DialogResult.No ' Initialise la valeur de retour
            Rep = MessageBox.Show(ressource.GetString("Question_ValidateChanges"), _
                                  Me.Text, _
                                  MessageBoxButtons.YesNoCancel, _
                                  MessageBoxIcon.Question, _
                                  MessageBoxDefaultButton.Button1)
            If Rep = Windows.Forms.DialogResult.Yes Then
                ' The previous error mark is cleared so that only the result of this check is
                ' shown.
                InitErrorProvider()
                ' A discrepancy without a number blocks closing, and the error mark stays on
                ' BTN_NUMBER.
                If VerifChampsObligatoires() Then
                    MAJClasseInspectionList()
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                Else
                    e.Cancel = True
                    Me.DialogResult = Windows.Forms.DialogResult.Abort
                End If
            ElseIf Rep = Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
                Me.DialogResult = Windows.Forms.DialogResult.Abort
            End If
        End If

    End Sub ' FRM_INSPECTIONLIST_Closing()

    '*******************************************************************
    'ClassName: FRM_INSPECTIONLIST
    'Method **FPS_CHECKLIST_ButtonClicked()**  
    'Traitement lorsque l'on coche ou déccoche une valeur d'inspection
    '*******************************************************************
    'parameters :
    '   - sender
    '   - e
    'return :
    '   - Aucun.
    'Remarques : 
    '   - 
    '******************************************************************* 
    Private Sub FPS_CHECKLIST_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles FPS_CHECKLIST.ButtonClicked

        ' DECLARATION DES VARIABLES.
        Dim i, iCol As Integer
        Dim AfficheDiscrepancy As Boolean

        ' DEBUT DE LA PROCEDURE

        If ChargementEnCours Then
            Exit Sub
        End If

        ChargementEnCours = True

        With FPS_CHECKLIST_Sheet1

            ' ActiveCell holds the state after the click, so True means the operator has just
            ' ticked this box.
            If .ActiveCell.Value = True Then

                ' Enregistre la valeur dans la variable mémoire
                iCol = e.Column
                Select Case iCol

                    Case FPS_COL_CHECKLIST_YES
                        .Cells(e.Row, FPS_COL_CHECKLIST_NO).Value = False
                        .Cells(e.Row, FPS_COL_CHECKLIST_NA).Value = False

                        ' e.Row is used as the index into Inspections. The spread rows must
                        ' therefore be in the same order as the Inspections array and no longer
                        ' than it.
                        InspectionList.Inspections(e.Row).Valeur = 1 ' YES

                    Case FPS_COL_CHECKLIST_NO
                        .Cells(e.Row, FPS_COL_CHECKLIST_YES).Value = False
                        .Cells(e.Row, FPS_COL_CHECKLIST_NA).Value = False

                        InspectionList.Inspections(e.Row).Valeur = 0 ' NO

                    Case FPS_COL_CHECKLIST_NA
                        .Cells(e.Row, FPS_COL_CHECKLIST_NO).Value = False
                        .Cells(e.Row, FPS_COL_CHECKLIST_YES).Value = False

                        InspectionList.Inspections(e.Row).Valeur = 2 ' N/A

                End Select

                ' On met automatiquement à jour le CheckBox discrepancy si on a une valeur
                ' qui n'est pas la valeur default, sauf si valeur = N/A (2)
                ' La VALEUR NEUTRE (NEUTRAL) permet de NE PAS PRENDRE EN COMPTE la discrepancy,
                ' même si on est différent de la valeur par défaut
                AfficheDiscrepancy = False
                ' Every row is checked, not only the clicked one. Example: with DEFAULT 1 (YES), a
                ' non-neutral row answered NO (0) flags a discrepancy, while an answer of N/A (2)
                ' or a NEUTRAL row never does. When the last deviating row is set back to its
                ' default, the box is unticked and the discrepancy fields are cleared.
                For i = 0 To .RowCount - 1

                    ' Si la valeur n'est pas neutre, différente de la valeur par défaut !!!
                    If Not .Cells(i, FPS_COL_CHECKLIST_NEUTRAL).Value Then
                        ' Si la valeur n'est pas default et que ce n'est pas N/A
                        If (Not InspectionList.Inspections(i).Valeur = 2) Then
                            ' Si la valeur n'est pas la  valeur default
                            If InspectionList.Inspections(i).Valeur <> .Cells(i, FPS_COL_CHECKLIST_DEFAULT).Value Then
                                AfficheDiscrepancy = True
                                Exit For
                            End If
                        End If
                    End If
                Next

                ' The guard is lifted only for this assignment so that
                ' CHB_DISCREPANCY_CheckedChanged runs. Ticking the box stamps the current user and
                ' time, and unticking it clears the number, text, format and correction fields.
                ' Assigning the value the box already has raises no event, so nothing is stamped
                ' again while the state stays the same.
                ChargementEnCours = False
                CHB_DISCREPANCY.Checked = AfficheDiscrepancy
                ChargementEnCours = True

            Else
                ' Unticking a ticked box is undone. Once a row has an answer it always keeps
                ' exactly one of YES, NO and N/A, and the only way to change it is to tick another
                ' column.
                .ActiveCell.Value = True
            End If

            Changement = True

        End With
        ChargementEnCours = False

    End Sub ' FPS_CHECKLIST_ButtonClicked()

    '*******************************************************************
    'ClassName: FRM_INSPECTIONLIST
    'Method **RDB_ACTIONTAKEN_CheckedChanged**  
    'Traitement lorsque l'on change de Radio Button
    '*******************************************************************
    'parameters :
    '   - sender
    '   - e
    'return :
    '   - Aucun.
    'Remarques : 
    '   - 
    '******************************************************************* 
    Private Sub RDB_ACTIONTAKEN_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RDB_ACTIONTAKEN.CheckedChanged

        ' Only RDB_ACTIONTAKEN is wired, but ticking RDB_CLOSED in the same panel unticks it,
        ' which raises this event too. This handler therefore runs for both radio buttons.
        If ChargementEnCours Then Exit Sub
        ChargementEnCours = True

        With Me

            ' "Closed" stamps the current user and time as the corrector. The Correction object is
            ' created on first use.
            If .RDB_CLOSED.Checked Then

                .PNL_CORRECTION.Enabled = True
                .DTP_CORRECTION_DATE.Value = System.DateTime.Now
                .TBX_CORRECTION_USER.Text = User.Prenom & " " & User.Nom
                If InspectionList.Discrepancy.Correction Is Nothing Then
                    Me.InspectionList.Discrepancy.Correction = New TalvoVia.CInspectionList.SCorrection
                End If
                InspectionList.Discrepancy.Correction.IDOperateurCorrection = User.IDUser
                InspectionList.Discrepancy.Correction.OperateurCorrection = .TBX_CORRECTION_USER.Text
                InspectionList.Discrepancy.Correction.DateCorrection = .DTP_CORRECTION_DATE.Value


            Else

                ' Going back to "Action Taken" clears the correction text, user and date, both on
                ' the form and in Correction.
                .PNL_CORRECTION.Enabled = False
                .DTP_CORRECTION_DATE.Text = ""
                .TBX_CORRECTION_USER.Text = ""
                .TBX_CORRECTION.Text = ""
                InspectionList.Discrepancy.Correction.IDOperateurCorrection = 0
                InspectionList.Discrepancy.Correction.OperateurCorrection = Nothing
                InspectionList.Discrepancy.Correction.DateCorrection = Nothing
                InspectionList.Discrepancy.Correction.Correction = Nothing

            End If

            Changement = True

        End With

        ChargementEnCours = False

    End Sub ' RDB_ACTIONTAKEN_CheckedChanged()

    '*******************************************************************
    'ClassName: FRM_INSPECTIONLIST
    'Method **CHB_DISCREPANCY_CheckedChanged()**  
    'Traitement lorsque l'on coche ou décoche le CheckBox "Discrepancy"
    '*******************************************************************
    'parameters :
    '   - sender
    '   - e
    'return :
    '   - Aucun.
    'Remarques : 
    '   - 
    '******************************************************************* 
    Private Sub CHB_DISCREPANCY_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CHB_DISCREPANCY.CheckedChanged

        If ChargementEnCours Then Exit Sub
        ChargementEnCours = True

        With Me
            ' Ticking stamps the current user and time as the discrepancy author. Unticking clears
            ' everything about the discrepancy, including the number and its format and document
            ' IDs.
            If .CHB_DISCREPANCY.Checked Then

                .PNL_DISCREPANCY.Enabled = True
                .DTP_DISCREPANCY_DATE.Value = System.DateTime.Now
                .TBX_DISCREPANCY_USER.Text = User.Prenom & " " & User.Nom
                If InspectionList.Discrepancy Is Nothing Then
                    Me.InspectionList.Discrepancy = New TalvoVia.CInspectionList.SDiscrepancy
                End If
                InspectionList.Discrepancy.IDOperateurDiscrepancy = User.IDUser
                InspectionList.Discrepancy.OperateurDiscrepancy = .TBX_DISCREPANCY_USER.Text
                InspectionList.Discrepancy.DateDiscrepancy = .DTP_DISCREPANCY_DATE.Value
            Else

                .PNL_DISCREPANCY.Enabled = False
                .DTP_DISCREPANCY_DATE.Text = ""
                .TBX_DISCREPANCY_USER.Text = ""
                .TBX_DISCREPANCY.Text = ""
                .TBX_NUMBER.Text = ""
                InspectionList.Discrepancy.IDOperateurDiscrepancy = 0
                InspectionList.Discrepancy.OperateurDiscrepancy = Nothing
                InspectionList.Discrepancy.DateDiscrepancy = Nothing
                InspectionList.Discrepancy.Discrepancy = Nothing
                InspectionList.Discrepancy.Numero = Nothing
                InspectionList.Discrepancy.IDFormat = 0
                InspectionList.Discrepancy.IDNumDoc = 0

            End If
        End With
        ChargementEnCours = False

        ' Pour l'instant toujours "Action Taken". Si on devait pouvoir modifier,
        ' il faudrait enlever, voir modifier.
        ' Ceci est fait pour réinitialiser les champs si c'etait "Closed" avant de devenir
        ' "Action Taken"
        RDB_ACTIONTAKEN.Checked = True

        ' Modification des panels
        ChargementEnCours = True
        ' The panels follow the final state of both the box and the radio buttons, after the radio
        ' handler has run.
        PNL_RDBCORRECTION.Enabled = CHB_DISCREPANCY.Checked
        PNL_CORRECTION.Enabled = RDB_CLOSED.Checked AndAlso CHB_DISCREPANCY.Checked
        ChargementEnCours = False

    End Sub ' CHB_DISCREPANCY_CheckedChanged()

    '*******************************************************************
    'ClassName: FRM_INSPECTIONLIST
    'Method **FRM_SELECTFORMAT_Closing()**  
    'Traitement lorsque l'on ferme la fenêtre de sélection d'un format
    '*******************************************************************
    'parameters :
    '   - sender
    '   - e
    'return :
    '   - Aucun.
    'Remarques : 
    '   - Newfiche :15/01/08
    '******************************************************************* 
    Private Sub FRM_SELECTFORMAT_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

        ' Only a Yes from the selector is taken; any other result leaves the number, format and
        ' document IDs unchanged. getNumber indexes 0, 1 and 2 map to IDNumDoc, Numero and
        ' IDFormat.
        If DirectCast(sender, FRM_SelectFormat).DialogResult = Windows.Forms.DialogResult.Yes Then
            InspectionList.Discrepancy.IDNumDoc = DirectCast(sender, FRM_SelectFormat).getNumber(0)
            InspectionList.Discrepancy.Numero = DirectCast(sender, FRM_SelectFormat).getNumber(1)
            InspectionList.Discrepancy.IDFormat = DirectCast(sender, FRM_SelectFormat).getNumber(2)
            Me.TBX_NUMBER.Text = InspectionList.Discrepancy.Numero
            Changement = True
        End If

    End Sub ' FRM_SELECTFORMAT_Closing()

    '*******************************************************************
    'ClassName: FRM_INSPECTIONLIST
    'Method **BTN_NUMBER_Click()** 
    'Ouverture de : FRM_SelectFormat (Paramètrage des formats)
    '*******************************************************************
    'parameters :
    '   - sender
    '   - e    
    'return :
    '   - Aucun.
    'Remarques : 
    '   - Newfiche :15/01/08
    '******************************************************************* 
    Private Sub BTN_NUMBER_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_NUMBER.Click
        Dim NewDoc As New FRM_SelectFormat(FRM_SelectFormat.TypeDeDoc.Order, FRM_SelectFormat.SousTypeDeDoc.Discrepancy, IDSite)
        NewDoc.MdiParent = Me.MdiParent
        NewDoc.FenetreParent = Me
        ' The chosen number is read from the selector when it closes.
        AddHandler NewDoc.Closing, AddressOf FRM_SELECTFORMAT_Closing
        ' The selector is tracked in FenetresEnfants only when Open returns True, so only a window
        ' that was actually shown is closed along with this form.
        If NewDoc.Open Then
            FenetresEnfants.Add(NewDoc)
        End If
    End Sub ' BTN_NUMBER_Click()    

    '*******************************************************************
    'ClassName: FRM_INSPECTIONLIST
    'Method **TBX_CORRECTION_TextChanged()** 
    'Evènement Text Changed d'une TextBox
    '************************************************************
    'parameters :
    '   - sender
    '   - e
    'return :
    '   - Aucun.
    'Remarques :
    '   - Newfiche :15/01/08
    '************************************************************
    Private Sub TBX_CORRECTION_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                            Handles TBX_CORRECTION.TextChanged, _
                                                    DTP_CORRECTION_DATE.ValueChanged, _
                                                    DTP_DEADLINE.ValueChanged, _
                                                    DTP_DISCREPANCY_DATE.ValueChanged, _
                                                    TBX_DISCREPANCY.TextChanged, _
                                                    RDB_RETURN.CheckedChanged

        ' This is a shared dirty-flag handler. RDB_STOCK is not listed because changing either
        ' radio button of the pair raises RDB_RETURN.CheckedChanged.
        If ChargementEnCours Then Exit Sub

        Changement = True

    End Sub ' TBX_CORRECTION_TextChanged()


    '*******************************************************************
    'ClassName: FRM_INSPECTIONLIST
    'Method **CHB_DISCREPANCY_APPROUVEDBY_Click()** 
    'Evènement click du Checkbox : CHB_DISCREPANCY_APPROUVEDBY
    '************************************************************
    'parameters :
    '   - sender
    '   - e
    'return :
    '   - Aucun.
    'Remarques :
    '   - Newfiche :15/01/08
    '************************************************************
    Private Sub CHB_DISCREPANCY_APPROUVEDBY_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CHB_DISCREPANCY_APPROUVEDBY.Click

        ' Click is used rather than CheckedChanged because setting Checked from code, as
        ' AfficheInfos does, raises no Click. Loading therefore never stamps an approver.
        If ChargementEnCours Then Exit Sub

        ' Checked already holds the new state when Click is raised, so True means the user has
        ' just approved.
        If Me.CHB_DISCREPANCY_APPROUVEDBY.Checked = True Then
            Me.TBX_DISCREPANCY_APPROUVEDBY.Text = User.Prenom & " " & User.Nom
            Me.InspectionList.Discrepancy.IDOperateurValidation = User.IDUser
            Me.InspectionList.Discrepancy.OperateurValidation = Me.TBX_DISCREPANCY_APPROUVEDBY.Text
        Else
            Me.TBX_DISCREPANCY_APPROUVEDBY.Text = ""
            Me.InspectionList.Discrepancy.IDOperateurValidation = 0
            Me.InspectionList.Discrepancy.OperateurValidation = Nothing
        End If
        Changement = True

    End Sub ' CHB_DISCREPANCY_APPROUVEDBY_Click()

    '*******************************************************************
    'ClassName: FRM_INSPECTIONLIST
    'Method **CHB_CORRECTION_APPROUVEDBY_Click()** 
    'Evènement click du Checkbox : CHB_CORRECTION_APPROUVEDBY
    '************************************************************
    'parameters :
    '   - sender
    '   - e
    'return :
    '   - Aucun.
    'Remarques :
    '   - Newfiche :15/01/08
    '************************************************************
    Private Sub CHB_CORRECTION_APPROUVEDBY_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CHB_CORRECTION_APPROUVEDBY.Click

        If ChargementEnCours Then Exit Sub

        ' The same rules as the discrepancy approval apply, here on the correction.
        If Me.CHB_CORRECTION_APPROUVEDBY.Checked = True Then
            Me.TBX_CORRECTION_APPROUVEDBY.Text = User.Prenom & " " & User.Nom
            Me.InspectionList.Discrepancy.Correction.IDOperateurValidation = User.IDUser
            Me.InspectionList.Discrepancy.Correction.OperateurValidation = Me.TBX_CORRECTION_APPROUVEDBY.Text
        Else
            Me.TBX_CORRECTION_APPROUVEDBY.Text = ""
            Me.InspectionList.Discrepancy.Correction.IDOperateurValidation = 0
            Me.InspectionList.Discrepancy.Correction.OperateurValidation = Nothing
        End If
        Changement = True

    End Sub ' CHB_CORRECTION_APPROUVEDBY_Click()

#End Region

#Region "Fonctons privées..."

    '*******************************************************************
    'ClassName: FRM_INSPECTIONLIST
    'Method **MiseEnFormeSpread()** 
    'Met en forme les colonnes du spread
    '*******************************************************************
    'parameters :
    '   - Aucun.
    'return :
    '   - Aucun.
    'Remarques : 
    '   - 
    '******************************************************************* 
    Private Sub MiseEnFormeSpread()

        ' There are seven slots, indexes 0 to 6. Each FPS_COL_CHECKLIST_* constant must fall in
        ' that range and be unique.
        Dim tSpreadColumn(6) As SpreadColumn

        ' IDINSPECTION
        tSpreadColumn(FPS_COL_CHECKLIST_IDINSPECTION).HeaderText = "IDINSPECTION"
        tSpreadColumn(FPS_COL_CHECKLIST_IDINSPECTION).Width = FPS_COLWIDTH_ID
        tSpreadColumn(FPS_COL_CHECKLIST_IDINSPECTION).Visible = False
        tSpreadColumn(FPS_COL_CHECKLIST_IDINSPECTION).CellType = New NumberCellType()
        tSpreadColumn(FPS_COL_CHECKLIST_IDINSPECTION).HAlign = CellHorizontalAlignment.Left

        ' DEFAULT
        tSpreadColumn(FPS_COL_CHECKLIST_DEFAULT).HeaderText = "DEFAULT"
        tSpreadColumn(FPS_COL_CHECKLIST_DEFAULT).Width = FPS_COLWIDTH_ID
        tSpreadColumn(FPS_COL_CHECKLIST_DEFAULT).Visible = False
        tSpreadColumn(FPS_COL_CHECKLIST_DEFAULT).CellType = New NumberCellType()
        tSpreadColumn(FPS_COL_CHECKLIST_DEFAULT).HAlign = CellHorizontalAlignment.Left

        ' NEUTRAL
        tSpreadColumn(FPS_COL_CHECKLIST_NEUTRAL).HeaderText = "NEUTRAL"
        tSpreadColumn(FPS_COL_CHECKLIST_NEUTRAL).Width = FPS_COLWIDTH_ID
        tSpreadColumn(FPS_COL_CHECKLIST_NEUTRAL).Visible = False
        tSpreadColumn(FPS_COL_CHECKLIST_NEUTRAL).CellType = New CheckBoxCellType()
        tSpreadColumn(FPS_COL_CHECKLIST_NEUTRAL).HAlign = CellHorizontalAlignment.Left

        ' INSPECTION
        Dim TextCellType1 As New FarPoint.Win.Spread.CellType.TextCellType
        TextCellType1.Multiline = True
        TextCellType1.WordWrap = True
        tSpreadColumn(FPS_COL_CHECKLIST_INSPECTION).HeaderText = ressource.GetString("Header_Inspection")
        tSpreadColumn(FPS_COL_CHECKLIST_INSPECTION).Width = FPS_COLWIDTH_INSPECTION
        tSpreadColumn(FPS_COL_CHECKLIST_INSPECTION).Visible = FPS_COL_CHECKLIST_INSPECTION_VISIBLE
        tSpreadColumn(FPS_COL_CHECKLIST_INSPECTION).CellType = TextCellType1
        tSpreadColumn(FPS_COL_CHECKLIST_INSPECTION).HAlign = CellHorizontalAlignment.Left
        ' Item labels are read-only; only the YES, NO and N/A columns can be edited.
        tSpreadColumn(FPS_COL_CHECKLIST_INSPECTION).Locked = True

        ' YES
        tSpreadColumn(FPS_COL_CHECKLIST_YES).HeaderText = ressource.GetString("Header_Yes")
        tSpreadColumn(FPS_COL_CHECKLIST_YES).Width = 40
        tSpreadColumn(FPS_COL_CHECKLIST_YES).Visible = FPS_COL_CHECKLIST_YES_VISIBLE
        tSpreadColumn(FPS_COL_CHECKLIST_YES).CellType = New CheckBoxCellType()
        tSpreadColumn(FPS_COL_CHECKLIST_YES).HAlign = CellHorizontalAlignment.Center
        tSpreadColumn(FPS_COL_CHECKLIST_YES).Locked = False

        ' NO
        tSpreadColumn(FPS_COL_CHECKLIST_NO).HeaderText = ressource.GetString("Header_No")
        tSpreadColumn(FPS_COL_CHECKLIST_NO).Width = 40
        tSpreadColumn(FPS_COL_CHECKLIST_NO).Visible = FPS_COL_CHECKLIST_NO_VISIBLE
        tSpreadColumn(FPS_COL_CHECKLIST_NO).CellType = New CheckBoxCellType()
        tSpreadColumn(FPS_COL_CHECKLIST_NO).HAlign = CellHorizontalAlignment.Center
        tSpreadColumn(FPS_COL_CHECKLIST_NO).Locked = False

        ' NA
        tSpreadColumn(FPS_COL_CHECKLIST_NA).HeaderText = ressource.GetString("Header_NA")
        tSpreadColumn(FPS_COL_CHECKLIST_NA).Width = 40
        tSpreadColumn(FPS_COL_CHECKLIST_NA).Visible = FPS_COL_CHECKLIST_NA_VISIBLE
        tSpreadColumn(FPS_COL_CHECKLIST_NA).CellType = New CheckBoxCellType()
        tSpreadColumn(FPS_COL_CHECKLIST_NA).HAlign = CellHorizontalAlignment.Center
        tSpreadColumn(FPS_COL_CHECKLIST_NA).Locked = False

        ' On met la feuille en mode Normal (modifiable) et on crée les colonnes
        InitSpread(FPS_CHECKLIST_Sheet1, tSpreadColumn, 0, FarPoint.Win.Spread.OperationMode.Normal, INSPECTIONLIST_LINE_HEIGHT)

        ' On initialise la hauteur des lignes

        FPS_CHECKLIST_Sheet1.Rows.Default.Height = INSPECTIONLIST_LINE_HEIGHT

    End Sub ' MiseEnFormeSpread()

    '*******************************************************************
    'ClassName: FRM_INSPECTIONLIST
    'Method **RempliSpreadWithExisting()** 
    ' Remplit le spread avec les données existantes dans la BDD
    '*******************************************************************
    'parameters :
    '   - Aucun.
    'return :
    '   - Aucun.
    'Remarques : 
    '   - 
    '******************************************************************* 
    Private Sub RempliSpreadWithExisting()

        Dim DsChecklist As DataSet
        Dim i As Integer

        ' Any type other than "F" is read as a receipt list, here and in RempliSpread and
        ' GetGeneralInfos.
        If TypeInspection = "F"c Then
            DsChecklist = webDelivery.getInspectionLignesList(InspectionList.IDInspectionList)
        Else
            DsChecklist = webReceipt.getInspectionLignesList(InspectionList.IDInspectionList)
        End If

        ' An empty result adds no rows. The order of the dataset rows defines the row indexes used
        ' against Inspections.
        If DsChecklist.Tables(0).Rows.Count > 0 Then
            FPS_CHECKLIST_Sheet1.RowCount = DsChecklist.Tables(0).Rows.Count
            For i = 0 To DsChecklist.Tables(0).Rows.Count - 1

                FPS_CHECKLIST_Sheet1.Cells(i, FPS_COL_CHECKLIST_IDINSPECTION).Value = DsChecklist.Tables(0).Rows(i).Item("IDINSPECTION")
                FPS_CHECKLIST_Sheet1.Cells(i, FPS_COL_CHECKLIST_INSPECTION).Value = DsChecklist.Tables(0).Rows(i).Item("LIBELLE")
                FPS_CHECKLIST_Sheet1.Cells(i, FPS_COL_CHECKLIST_DEFAULT).Value = DsChecklist.Tables(0).Rows(i).Item("VALEURDEF")
                FPS_CHECKLIST_Sheet1.Cells(i, FPS_COL_CHECKLIST_NEUTRAL).Value = DsChecklist.Tables(0).Rows(i).Item("NEUTRE")

            Next
        End If

    End Sub ' RempliSpreadWithExisting()

    '*******************************************************************
    'ClassName: FRM_INSPECTIONLIST
    'Method **RempliSpread()** 
    ' Remplit le spread avec les données par défaut
    '*******************************************************************
    'parameters :
    '   - Aucun.
    'return :
    '   - Aucun.
    'Remarques : 
    '   - 
    '******************************************************************* 
    Private Sub RempliSpread()

        Dim DsChecklist As DataSet
        Dim i As Integer
        ' A service failure is shown to the user and leaves the sheet without lines, and loading
        ' continues.
        Try
            If TypeInspection = "F"c Then
                DsChecklist = webDelivery.getInspectionLignesListDefaut()
            Else
                DsChecklist = webReceipt.getInspectionLignesListDefaut()
            End If

            If DsChecklist.Tables(0).Rows.Count > 0 Then
                FPS_CHECKLIST_Sheet1.RowCount = DsChecklist.Tables(0).Rows.Count
                For i = 0 To DsChecklist.Tables(0).Rows.Count - 1

                    FPS_CHECKLIST_Sheet1.Cells(i, FPS_COL_CHECKLIST_IDINSPECTION).Value = DsChecklist.Tables(0).Rows(i).Item("IDINSPECTION")
                    FPS_CHECKLIST_Sheet1.Cells(i, FPS_COL_CHECKLIST_INSPECTION).Value = DsChecklist.Tables(0).Rows(i).Item("LIBELLE")
                    FPS_CHECKLIST_Sheet1.Cells(i, FPS_COL_CHECKLIST_DEFAULT).Value = DsChecklist.Tables(0).Rows(i).Item("VALEURDEF")
                    FPS_CHECKLIST_Sheet1.Cells(i, FPS_COL_CHECKLIST_NEUTRAL).Value = DsChecklist.Tables(0).Rows(i).Item("NEUTRE")

                Next
            End If

        Catch ex As Exception

            'Affichage de l'erreur
            Dim ferreur As New FRM_Erreur(ressource.GetString("Error_GettingInspectionsList"), ex.Message & vbCr & ex.StackTrace, Me.Text, FRM_Erreur.MessageErreurIcone.Error)
            ferreur.ShowDialog()
            ferreur.Dispose()

        End Try


    End Sub ' RempliSpread()

    '*******************************************************************
    'ClassName: FRM_INSPECTIONLIST
    'Method **GetGeneralInfos()** 
    ' Permet de récupérer toutes les informations pour pouvoir remplir la ficher
    '*******************************************************************
    'parameters :
    '   - Aucun.
    'return :
    '   - Aucun.
    'Remarques : 
    '   - 
    '******************************************************************* 
    Private Sub GetGeneralInfos()

        ' The service is called only when the caller has not supplied the inspection values
        ' through getSetInspectionList; a supplied object is used as it is. On failure the error
        ' is shown and InspectionList is left unchanged.
        If InspectionList Is Nothing OrElse InspectionList.Inspections Is Nothing Then

            Try

                ' Sélection du type d'inspection à ouvrir
                If TypeInspection = "F"c Then
                    Me.InspectionList = webDelivery.getInspectionListInfos(InspectionList.IDInspectionList)
                Else
                    Me.InspectionList = webReceipt.getInspectionListInfos(InspectionList.IDInspectionList)
                End If

            Catch ex As Exception

                'Affichage de l'erreur
                Dim ferreur As New FRM_Erreur(ressource.GetString("Error_GettingInspectionListInfo"), ex.Message & vbCr & ex.StackTrace, Me.Text, FRM_Erreur.MessageErreurIcone.Error)
                ferreur.ShowDialog()
                ferreur.Dispose()

            End Try
        End If

    End Sub ' GetGeneralInfos()

    '*******************************************************************
    'ClassName: FRM_INSPECTIONLIST
    'Method **InitModeOuverture()** 
    'Initialise le mode d'ouverture de la fiche.
    '*******************************************************************
    'parameters :
    '   - Aucun.
    'return :
    '   - Aucun.
    'Remarques : 
    '   - 
    '******************************************************************* 
    Private Sub InitModeOuverture()

        Dim iddroitacces As Integer

        ' Partial consultation applies only to a list with a deviation; otherwise the form opens
        ' in the normal mode for ModeOuverture. isDiscrepancy also ticks the answer cells as a
        ' side effect.
        If Not Me.isDiscrepancy Then Me.ModeConsultationPartielle = False

        ' Initialisation en mode NON partiel
        If Not Me.ModeConsultationPartielle Then

            Select Case Me.ModeOuverture
                Case SPM_Core.Module1.ModeOuverture.Consultation
                    ' Mode consultation
                    Module1.InhibeRecursifChamps(Me, False)
                    Module1.InitBackgroundColor(Me, K_COLOR_FORM_VIEWMODE)

                    FPS_CHECKLIST_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ExtendedSelect

                Case Else
                    ' Mode création ou modification
                    Module1.InhibeRecursifChamps(Me, True)
                    If Me.ModeOuverture = SPM_Core.Module1.ModeOuverture.Creation Then
                        Module1.InitBackgroundColor(Me, K_COLOR_FORM_CREATIONMODE)
                    Else
                        Module1.InitBackgroundColor(Me, K_COLOR_FORM_MODIFICATIONMODE)
                    End If

                    ' cf option 174
                    ' On déprotège le spread s'il y a une discrepancy en cours
                    ' cf option 176
                    For i As Integer = 0 To SPM_Core.Module1.DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
                        If SPM_Core.Module1.DroitsUtilisateur.Tables("CATEGORIES").Rows(i).Item("LIBELLE") = "Category_Receipt" Then
                            iddroitacces = SPM_Core.Module1.DroitsUtilisateur.Tables("CATEGORIES").Rows(i).Item("IDDROITACCES")
                            Exit For
                        End If
                    Next
                    For i As Integer = 0 To SPM_Core.Module1.DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
                        If SPM_Core.Module1.DroitsUtilisateur.Tables("DROITS").Rows(i).Item("IDCATEGORIE") = iddroitacces Then
                            Select Case SPM_Core.Module1.DroitsUtilisateur.Tables("DROITS").Rows(i).Item("LIBELLE")
                                Case "Right_Discrepancy"
                                    If SPM_Core.Module1.DroitsUtilisateur.Tables("DROITS").Rows(i).Item("MODIFIER") Then
                                        Me.FPS_CHECKLIST_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.Normal
                                        Me.FPS_CHECKLIST_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
                                        Me.FPS_CHECKLIST_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
                                    End If
                            End Select
                        End If
                    Next

                    ' Inhibition des champs non saisissables
                    Me.TBX_NUMBER.ReadOnly = True
                    Me.PNL_RDBCORRECTION.Enabled = Me.CHB_DISCREPANCY.Checked

                    Me.PNL_DISCREPANCY.Enabled = Me.CHB_DISCREPANCY.Checked
                    Me.PNL_CORRECTION.Enabled = Me.RDB_CLOSED.Checked

                    ' In edit modes the discrepancy box is never ticked by hand. It follows the
                    ' checklist answers through FPS_CHECKLIST_ButtonClicked.
                    Me.CHB_DISCREPANCY.Enabled = False

                    Me.TBX_DISCREPANCY_USER.ReadOnly = True
                    Me.TBX_DISCREPANCY_APPROUVEDBY.ReadOnly = True
                    Me.TBX_CORRECTION_USER.ReadOnly = True
                    Me.TBX_CORRECTION_APPROUVEDBY.ReadOnly = True

            End Select

        Else
            Module1.InhibeRecursifChamps(Me, False)
            Module1.InitBackgroundColor(Me, K_COLOR_FORM_VIEWMODE)

            Me.FPS_CHECKLIST_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ExtendedSelect

        End If


    End Sub ' InitModeOuverture()

    '*******************************************************************
    'ClassName: FRM_InspectionList
    'Method **InitFormatDateHeure_DTP_Date()** 
    'Modifie le format "Custom" des champs DateTimePicker de la fiche
    '*******************************************************************
    'parameters :
    '   - Aucun.
    'return :
    '   - Aucun.
    'Remarques : 
    '   - 
    '******************************************************************* 
    Private Sub InitFormatDateHeure_DTP_Date()

        DTP_CORRECTION_DATE.CustomFormat = DateTimeCell.UserDefinedFormat
        DTP_DISCREPANCY_DATE.CustomFormat = DateTimeCell.UserDefinedFormat
        DTP_DEADLINE.CustomFormat = DateTimeCell.UserDefinedFormat

    End Sub ' InitFormatDateHeure_DTP_Date()

    '*******************************************************************
    'ClassName: FRM_INSPECTIONLIST
    'Method **isDiscrepancy()** 
    'Détermine si les valeurs des cellules sont identiques aux valeurs par défaut
    '*******************************************************************
    'parameters :
    '   - Aucun
    'return :
    '   - Boolean -> TRUE, une valeur ne correspond pas à la valeur par défaut
    'Remarques : 
    '*******************************************************************
    Public Function isDiscrepancy() As Boolean

        Dim i As Integer
        Dim CBLibre As Boolean

        ' Initialisation du spread
        If Not InspectionList.Inspections Is Nothing Then

            ' Affichage visuel
            For i = 0 To InspectionList.Inspections.GetUpperBound(0)
                ' This ticks the cell for each stored value. Values other than 0, 1 and 2 tick
                ' nothing, and the other cells of the row are not cleared. The loop does not stop
                ' at the first deviation because every row must be painted.
                Select Case InspectionList.Inspections(i).Valeur
                    Case 0 ' Valeur No
                        FPS_CHECKLIST_Sheet1.Cells(i, FPS_COL_CHECKLIST_NO).Value = True

                    Case 1 ' Valeur Yes
                        FPS_CHECKLIST_Sheet1.Cells(i, FPS_COL_CHECKLIST_YES).Value = True

                    Case 2 ' Valeur N/A
                        FPS_CHECKLIST_Sheet1.Cells(i, FPS_COL_CHECKLIST_NA).Value = True
                End Select

                ' This is the same rule as in FPS_CHECKLIST_ButtonClicked: a non-neutral row that
                ' is not N/A and differs from its default. Example: DEFAULT 0 with Valeur 1 gives
                ' True; Valeur 2 gives False.
                If Not FPS_CHECKLIST_Sheet1.Cells(i, FPS_COL_CHECKLIST_NEUTRAL).Value AndAlso _
                   FPS_CHECKLIST_Sheet1.Cells(i, FPS_COL_CHECKLIST_DEFAULT).Value <> InspectionList.Inspections(i).Valeur AndAlso _
                   InspectionList.Inspections(i).Valeur <> 2 Then
                    CBLibre = True
                End If
            Next

        End If

        Return CBLibre

    End Function

    '*******************************************************************
    'ClassName: FRM_InspectionList
    'Method **AfficheInfos()** 
    ' Permet l'affichage des infos dans la fiche
    '*******************************************************************
    'parameters :
    '   - Aucun
    'return :
    '   - Aucun
    'Remarques : 
    '   - 
    '*******************************************************************
    Private Sub AfficheInfos()

        Dim AfficheDiscrepancy As Boolean

        AfficheDiscrepancy = isDiscrepancy()
        Me.CHB_DISCREPANCY.Checked = AfficheDiscrepancy

        Me.PNL_DISCREPANCY.Enabled = AfficheDiscrepancy AndAlso Me.ModeOuverture <> SPM_Core.Module1.ModeOuverture.Consultation
        Me.PNL_RDBCORRECTION.Enabled = Me.CHB_DISCREPANCY.Checked AndAlso Me.ModeOuverture <> SPM_Core.Module1.ModeOuverture.Consultation
        Me.PNL_CORRECTION.Enabled = Me.RDB_CLOSED.Checked AndAlso Me.CHB_DISCREPANCY.Checked AndAlso Me.ModeOuverture <> SPM_Core.Module1.ModeOuverture.Consultation

        ' The stored details are shown only when someone recorded the discrepancy
        ' (IDOperateurDiscrepancy not 0). A Discrepancy object with no operator leaves the panel
        ' empty.
        If Not InspectionList.Discrepancy Is Nothing AndAlso Not InspectionList.Discrepancy.IDOperateurDiscrepancy = 0 Then
            ' Informations sur le N° de discrepancy
            Me.TBX_NUMBER.Text = InspectionList.Discrepancy.Numero

            ' Informations sur la discrepancy à proprement parlé
            Me.TBX_DISCREPANCY_USER.Text = InspectionList.Discrepancy.OperateurDiscrepancy
            Me.DTP_DISCREPANCY_DATE.Value = InspectionList.Discrepancy.DateDiscrepancy
            Me.DTP_DEADLINE.Value = InspectionList.Discrepancy.DateLimite
            Me.TBX_DISCREPANCY.Text = InspectionList.Discrepancy.Discrepancy
            If Not InspectionList.Discrepancy.IDOperateurValidation = 0 Then
                Me.CHB_DISCREPANCY_APPROUVEDBY.Checked = True
                Me.TBX_DISCREPANCY_APPROUVEDBY.Text = InspectionList.Discrepancy.OperateurValidation
            End If

            ' A correction counts as present only when IDOperateurCorrection is not 0. Otherwise
            ' the form shows "Action Taken" with the correction panel disabled.
            If Not InspectionList.Discrepancy.Correction Is Nothing AndAlso InspectionList.Discrepancy.Correction.IDOperateurCorrection <> 0 Then
                ' il y a une partie Correction
                Me.RDB_CLOSED.Checked = True
                Me.PNL_CORRECTION.Enabled = Me.ModeOuverture <> SPM_Core.Module1.ModeOuverture.Consultation

                ' Informations sur la correction
                Me.TBX_CORRECTION_USER.Text = InspectionList.Discrepancy.Correction.OperateurCorrection
                Me.DTP_CORRECTION_DATE.Value = InspectionList.Discrepancy.Correction.DateCorrection
                Me.TBX_CORRECTION.Text = InspectionList.Discrepancy.Correction.Correction
                ' EntreeEnStock False selects RDB_RETURN. True keeps RDB_STOCK, which the designer
                ' checks by default.
                Me.RDB_RETURN.Checked = Not InspectionList.Discrepancy.Correction.EntreeEnStock
                If Not InspectionList.Discrepancy.Correction.IDOperateurValidation = 0 Then
                    Me.CHB_CORRECTION_APPROUVEDBY.Checked = True
                    Me.TBX_CORRECTION_APPROUVEDBY.Text = InspectionList.Discrepancy.Correction.OperateurValidation
                End If
            Else
                Me.RDB_ACTIONTAKEN.Checked = True
                Me.PNL_CORRECTION.Enabled = False
            End If
        End If

        ' ______________________________________
        ' Modification du 19/06/2014 - I0000904
        '
        If Me.Mode <> SPM_Core.Module1.ModeOuverture.Consultation AndAlso Me.ModeConsultationPartielle Then
            If Me.RDB_ACTIONTAKEN.Checked Then
                Module1.InhibeRecursifChamps(Me.GPB_CORRECTION, True)
            End If
        End If

    End Sub ' AfficheInfos()

    '*******************************************************************
    'ClassName: FRM_INSPECTIONLIST
    'Method **MAJClasseInspectionList()** 
    ' Met à jour les données modifiables de la classe InspectionList depuis la fiche
    '*******************************************************************
    'parameters :
    '   - Aucun.
    'return :
    '   - Aucun.
    'Remarques : 
    '   - 
    '******************************************************************* 
    Private Sub MAJClasseInspectionList()

        ' Only the free text, dates and stock choice are copied here. Operator IDs, names, the
        ' number and the checklist values are written into InspectionList as each control changes.
        If Me.CHB_DISCREPANCY.Checked Then
            Me.InspectionList.Discrepancy.Discrepancy = Me.TBX_DISCREPANCY.Text
            Me.InspectionList.Discrepancy.DateDiscrepancy = Me.DTP_DISCREPANCY_DATE.Value
            Me.InspectionList.Discrepancy.DateLimite = Me.DTP_DEADLINE.Value
        End If

        If Me.RDB_CLOSED.Checked Then
            Me.InspectionList.Discrepancy.Correction.Correction = Me.TBX_CORRECTION.Text
            Me.InspectionList.Discrepancy.Correction.DateCorrection = Me.DTP_CORRECTION_DATE.Value
            Me.InspectionList.Discrepancy.Correction.EntreeEnStock = Me.RDB_STOCK.Checked
        End If

    End Sub ' MAJClasseInspectionList()

    '*******************************************************************
    'ClassName: FRM_INSPECTIONLIST
    'Method **VerifChampsObligatoires()** 
    ' Vérifie que les champs obligatoires correspondant l'enregistrement en cours sont remplis
    '*******************************************************************
    'parameters :
    '   - Aucun.
    'return :
    '   - Boolean -> TRUE, tout va bien.
    '                FALSE, il manque des champs obligatoires.
    'Remarques : 
    '   - 
    '******************************************************************* 
    Private Function VerifChampsObligatoires() As Boolean

        Dim Retour As Boolean = True

        ' This is the only compulsory field: a ticked discrepancy needs a number. The error goes
        ' on BTN_NUMBER because TBX_NUMBER is read-only in edit modes.
        If Me.CHB_DISCREPANCY.Checked AndAlso Me.TBX_NUMBER.Text = "" Then
            Me.ErrorProvider.SetError(Me.BTN_NUMBER, ressource.GetString("Various_FieldCompulsory"))
            Retour = False
        End If

        Return Retour

    End Function ' VerifChampsObligatoires()

    '*******************************************************************
    'ClassName: FRM_INSPECTIONLIST
    'Method **InitErrorProvider()** 
    'Remet à zéro le contrôle erreur provider
    '*******************************************************************
    'parameters :
    '   - Aucun.
    'return :
    '   - Aucun.
    'Remarques : 
    '   - 
    '******************************************************************* 
    Private Sub InitErrorProvider()

        Me.ErrorProvider.SetError(Me.BTN_NUMBER, "")

    End Sub ' InitErrorProvider()

#End Region

#Region "Propriétés publiques..."

    '*******************************************************************
    'ClassName: FRM_INSPECTIONLIST
    'Property **Mode()** 
    'Access -> Get
    '       -> Set
    '*******************************************************************
    'parameters :
    'return :
    'Remarques : 
    '   - 
    '******************************************************************* 
    Public Property Mode() As Integer

        Get
            ' This exposes ModeOuverture as its Integer value. Set it before the form is shown,
            ' since open and Load read it.
            Return CInt(Me.ModeOuverture)
        End Get

        Set(ByVal Value As Integer)
            Me.ModeOuverture = Value
        End Set

    End Property ' Mode()

    '*******************************************************************
    'ClassName: FRM_INSPECTIONLIST
    'Property **FenetreParent()** 
    'Access -> Set
    '*******************************************************************
    'parameters :
    '   - WO à définir (Form)
    'return :
    '   - Aucun.
    'Remarques : 
    '   - 
    '******************************************************************* 
    WriteOnly Property FenetreParent() As System.Windows.Forms.Form

        Set(ByVal Value As System.Windows.Forms.Form)
            Me.FenParent = Value
        End Set

    End Property ' FenetreParent()

    '*******************************************************************
    'ClassName: FRM_INSPECTIONLIST
    'Property **IndexLigne()** 
    'Access -> Get
    '       -> Set
    '*******************************************************************
    'parameters :
    'return :
    'Remarques : 
    '   - 
    '******************************************************************* 
    Property IndexLigne() As Integer

        Get
            ' This identifies the line this window belongs to; open uses it to find a window
            ' already open for the same line.
            Return Me.IndexLigneReceipt
        End Get

        Set(ByVal Value As Integer)
            Me.IndexLigneReceipt = Value

        End Set

    End Property ' IndexLigne()

    '*******************************************************************
    'ClassName: FRM_INSPECTIONLIST
    'Property **getSetInspectionList()** 
    'Access -> Get
    '       -> Set
    '*******************************************************************
    'parameters :
    'return :
    'Remarques : 
    '   - 
    '******************************************************************* 
    Property getSetInspectionList() As Object

        Get
            ' The property is typed Object, but the value set must be a CInspectionList. To edit
            ' an existing list it must be set before Load, which checks IDInspectionList.
            Return Me.InspectionList
        End Get

        Set(ByVal Value As Object)
            Me.InspectionList = Value

        End Set

    End Property ' getSetInspectionList()

#End Region

End Class ' End Public Class FRM_INSPECTIONLIST 
