Imports TalvoVia
Imports System.Web.Services.Protocols
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType

Public Class FRM_Characteristic
    Inherits Form

    ''' <summary>
    ''' A new object has ID 0, which marks a creation throughout the form.
    ''' </summary>
    Private Caracteristique As New CCharacteristic                             'Characteristic information
    Private CaracteristiqueSave As New CCharacteristic                         'Saving characteristic information in case of save error

    Private ChargementEnCours As Boolean                                       'Boolean to know if the form is loading
    Private Changement As Boolean = False                                      'Boolean to warn user of unsaved modifications
    Private FPS_COL_VALUE_INDEX As Integer = 0                                 'Characteristic value's index column index
    Private FPS_COL_VALUE_IDVALUE As Integer = 1                               'Characteristic value's database identifier column index
    Private FPS_COL_VALUE_LIBELLE As Integer = 2                               'Characteristic value column index

    'Constructor for an existent characteristic
    Public Sub New(Optional ByVal Characteristic As CCharacteristic = Nothing)
        InitializeComponent()
        ' When Nothing is passed, the default empty characteristic is kept, so the form opens in
        ' creation mode.
        If Not Characteristic Is Nothing Then Me.Caracteristique = Characteristic
    End Sub

    Private Sub FRM_Incoterm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
    End Sub

    'Open form in singleton mode (if instance of form already exists with same caracteristic identifier, form is activated, else the new instance of form is displayed)
    Public Function open() As Boolean
        Dim childForm As Form
        'Verification if the form doesn't exist
        For Each childForm In Me.MdiParent.MdiChildren
            If TypeOf childForm Is FRM_Characteristic And childForm IsNot Me Then
                ' New characteristics all have ID 0, so opening a second new form activates an
                ' existing new form instead.
                If DirectCast(childForm, FRM_Characteristic).Caracteristique.IDCaracteristique = Me.Caracteristique.IDCaracteristique Then
                    ' This instance is disposed, and False tells the caller not to use it further.
                    Me.Dispose()
                    childForm.Activate()
                    Return False
                End If
            End If
        Next
        childForm = Nothing
        'Open the form
        Me.Show()
        Return True
    End Function

    'Load form : initialize graphic components, show characteristic information
    Private Sub FRM_Characteristic_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Filling the controls below raises change events. This flag keeps them from marking the
        ' form as modified.
        ChargementEnCours = True
        'Mouse cursor turned to "hourglass"
        Call DebutAttente()
        'Standard form layout : design colors, font, icons, messages in the appropriate language
        Call InitStyle(CType(Me, Control))
        Call InitMenuExtender(MenuExtender1)
        'Show icons in the menus
        Call AfficheIcones()
        'Format and design spread component
        Call MiseEnFormeSpread()
        'If characteristic exists, displays its information ; else init form with default value
        If Me.Caracteristique.IDCaracteristique <> 0 Then
            Call AfficheInfosCaracteristique()
        Else
            ' Checking this raises CheckedChanged, which disables the value grid for a
            ' single-value characteristic.
            RDB_UNIQUEVALUE.Checked = True
        End If
        'Mouse cursor is back to normal
        Call finAttente(False)
        ChargementEnCours = False
    End Sub

    'Close windows : ask to user if he wants to save before leaving (if there are unsaved modifications)
    Private Sub FRM_Characteristic_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim reponseUser As DialogResult
        If Changement Then
            reponseUser = MessageBox.Show(ressource.GetString("Question_SaveBeforeClosing"), ressource.GetString("Title_Characteristic"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            ' DialogResult tells the caller the outcome: No when nothing was saved, Yes when the
            ' save succeeded, Abort when the form stays open.
            Me.DialogResult = Windows.Forms.DialogResult.No
            'User wants to save : if save error, form is not closed
            If reponseUser = Windows.Forms.DialogResult.Yes Then
                If Not EnregistreCharacteristic() Then
                    e.Cancel = True
                    Me.DialogResult = Windows.Forms.DialogResult.Abort
                Else
                    Me.DialogResult = Windows.Forms.DialogResult.Yes
                End If
                'User wants to cancel : form is not closed
            ElseIf reponseUser = Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
                Me.DialogResult = Windows.Forms.DialogResult.Abort
            End If
        End If
    End Sub

    'CheckedChanged event on radiobutton list/single value : enables/disables list of values
    Private Sub RDB_UNIQUEVALUE_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RDB_UNIQUEVALUE.CheckedChanged
        If Not ChargementEnCours Then Changement = True
        ' Only this button has a handler. The two buttons share PNL_TYPE and switch each other, so
        ' every change of type passes through here.
        FPS_VALUES.Enabled = RDB_VALUESLIST.Checked
    End Sub

    'TextChanged event on textbox characteristic : sets the change flag
    Private Sub TBX_CHARACTERISTIC_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBX_CHARACTERISTIC.TextChanged
        If Not ChargementEnCours Then Changement = True
    End Sub

    'CellChanged event on FPS_VALUES : sets the change flag
    Private Sub FPS_VALUES_Sheet1_CellChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles FPS_VALUES_Sheet1.CellChanged
        If Not ChargementEnCours Then
            Select Case e.Column
                Case FPS_COL_VALUE_LIBELLE
                    Changement = True
                    ' The hidden index cell of the changed row links the grid row to its Valeurs
                    ' entry. Only edits in the label column are copied back; the hidden columns
                    ' are locked.
                    Caracteristique.Valeurs(FPS_VALUES_Sheet1.Cells(e.Row, FPS_COL_VALUE_INDEX).Value).Libelle = FPS_VALUES_Sheet1.Cells(e.Row, FPS_COL_VALUE_LIBELLE).Value
            End Select
        End If
    End Sub

    'Click event on contextual menu : press button "Add a value"
    Private Sub CTXMNU_VALUE_ADD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_VALUE_ADD.Click
        'Add a new entry in array of characteristic's values
        If Caracteristique.Valeurs Is Nothing Then
            ReDim Caracteristique.Valeurs(0)
        Else
            ReDim Preserve Caracteristique.Valeurs(Caracteristique.Valeurs.GetUpperBound(0) + 1)
        End If
        Caracteristique.Valeurs(Caracteristique.Valeurs.GetUpperBound(0)) = New CCharacteristic.SValeurs

        'Add a new row in value list component
        FPS_VALUES_Sheet1.RowCount += 1
        ' The new row's index cell points at the new last array slot. The IDVALUE cell stays empty
        ' for a value not yet saved.
        FPS_VALUES_Sheet1.Cells(FPS_VALUES_Sheet1.RowCount - 1, FPS_COL_VALUE_INDEX).Value = Caracteristique.Valeurs.GetUpperBound(0)
        Changement = True
    End Sub

    'Click event on contextual menu : press button "Delete the value"
    Private Sub CTXMNU_VALUE_DELETE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_VALUE_DELETE.Click
        'Nothing to delete when the list is empty
        If FPS_VALUES_Sheet1.RowCount = 0 Then Exit Sub
        'When the user delete a rows, the indexes of subsequent rows are modified. So it need to change these indexes.
        'And delete the array entry in array of characteristic's values
        For i = 0 To FPS_VALUES_Sheet1.RowCount - 1
            ' Each hidden index cell holds its value's position in Caracteristique.Valeurs.
            ' Indexes above the deleted one move down by one, so they still match the array after
            ' it is shifted. The active row keeps its own index because it is not greater than
            ' itself. Example: indexes 0,1,2,3 with 1 deleted become 0,1,2.
            If FPS_VALUES_Sheet1.Cells(i, FPS_COL_VALUE_INDEX).Value > FPS_VALUES_Sheet1.Cells(FPS_VALUES_Sheet1.ActiveRowIndex, FPS_COL_VALUE_INDEX).Value Then
                FPS_VALUES_Sheet1.Cells(i, FPS_COL_VALUE_INDEX).Value -= 1
            End If
        Next
        ' This reads the active row's index after renumbering, which is still unchanged. Every
        ' entry after it moves one slot down, over the deleted entry.
        For i As Integer = FPS_VALUES_Sheet1.Cells(FPS_VALUES_Sheet1.ActiveRowIndex, FPS_COL_VALUE_INDEX).Value + 1 To Caracteristique.Valeurs.GetUpperBound(0)
            Caracteristique.Valeurs(i - 1) = Caracteristique.Valeurs(i)
        Next
        ' This drops the last slot, which now duplicates the one before it. Deleting the only
        ' value gives upper bound -1, an empty array rather than Nothing, so a later add grows it
        ' to one entry.
        ReDim Preserve Caracteristique.Valeurs(Caracteristique.Valeurs.GetUpperBound(0) - 1)

        'Delete the row in value list component
        FPS_VALUES_Sheet1.ActiveRow.Remove()
        Changement = True
    End Sub

    'Selects a row when cell is clicked with right mouse button (or when context menu is opened with the keyboard) 
    Private Sub FPS_VALUES_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_VALUES.CellClick
        If e.Button = Windows.Forms.MouseButtons.Right And Not e.ColumnHeader Then
            If Not FPS_VALUES_Sheet1.IsSelected(e.Row, -1) Then
                FPS_VALUES_Sheet1.ClearSelection()
                ' The delete menu acts on ActiveRowIndex, so a right-click must make the clicked
                ' row active first. Column -1 selects the whole row.
                FPS_VALUES_Sheet1.ActiveRowIndex = e.Row
                FPS_VALUES_Sheet1.AddSelection(e.Row, -1, 1, -1)
            End If
        End If
        If CTXMNU_VALUE_DELETE.Visible And Not e.ColumnHeader Then CTXMNU_VALUE_DELETE.Enabled = True
    End Sub

    'KeyPress event on spread : disables the key "
    Private Sub FPS_VALUES_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles FPS_VALUES.KeyPress
        'Ignores the " keystroke  in spread component
        If e.KeyChar = """" Then e.Handled = True
    End Sub

    'EditModeOn event on spread : disables the key "
    Private Sub FPS_VALUES_EditModeOn(ByVal sender As Object, ByVal e As System.EventArgs) Handles FPS_VALUES.EditModeOn
        Dim KeyPressHandler As KeyPressEventHandler = New KeyPressEventHandler(AddressOf Me.FPS_VALUES_KeyPress)
        ' While a cell is being edited, keystrokes go to the editing control and not to
        ' FPS_VALUES, so the same handler is attached to it.
        AddHandler FPS_VALUES.EditingControl.KeyPress, KeyPressHandler
    End Sub

    'EditModeOff event on spread : enables the key "
    Private Sub FPS_VALUES_EditModeOff(ByVal sender As Object, ByVal e As System.EventArgs) Handles FPS_VALUES.EditModeOff
        Dim KeyPressHandler As KeyPressEventHandler = New KeyPressEventHandler(AddressOf Me.FPS_VALUES_KeyPress)
        ' A new delegate to the same method on the same instance compares equal, so this removes
        ' the handler added in EditModeOn.
        RemoveHandler FPS_VALUES.EditingControl.KeyPress, KeyPressHandler
    End Sub

    'Format and design spread component
    Private Sub MiseEnFormeSpread()
        ' Three slots, 0 to 2. The FPS_COL_VALUE_* constants must stay within this range.
        Dim Colonnes(2) As SpreadColumn                                   'Array of columns in value list component

        'Column index (not visible)
        Colonnes(FPS_COL_VALUE_INDEX).HeaderText = "INDEX"
        Colonnes(FPS_COL_VALUE_INDEX).Visible = False
        Colonnes(FPS_COL_VALUE_INDEX).Width = Constantes.FPS_COLWIDTH_ID
        Colonnes(FPS_COL_VALUE_INDEX).CellType = New NumberCellType
        Colonnes(FPS_COL_VALUE_INDEX).Locked = True

        'Column characteristic's database identifier (not visible)
        Colonnes(FPS_COL_VALUE_IDVALUE).HeaderText = "IDVALUE"
        Colonnes(FPS_COL_VALUE_IDVALUE).Visible = False
        Colonnes(FPS_COL_VALUE_IDVALUE).Width = Constantes.FPS_COLWIDTH_ID
        Colonnes(FPS_COL_VALUE_IDVALUE).CellType = New NumberCellType
        Colonnes(FPS_COL_VALUE_IDVALUE).Locked = True

        'Column value
        Colonnes(FPS_COL_VALUE_LIBELLE).HeaderText = ressource.GetString("Header_Value")
        Colonnes(FPS_COL_VALUE_LIBELLE).Visible = True
        Colonnes(FPS_COL_VALUE_LIBELLE).Width = Constantes.FPS_COLWIDTH_CHARACTERISTIC
        Dim FPSLibelleCellType As New TextCellType
        ' This limits a value label to 50 characters as it is typed.
        FPSLibelleCellType.MaxLength = 50
        Colonnes(FPS_COL_VALUE_LIBELLE).CellType = FPSLibelleCellType
        Colonnes(FPS_COL_VALUE_LIBELLE).Locked = False

        'Format and design value list component
        InitSpread(FPS_VALUES, Colonnes, SpreadSkinEnum._2007Silver, OperationMode.Normal, 18, True)
    End Sub

    'Show characteristic information
    Private Sub AfficheInfosCaracteristique()
        'Get characteristic information in database
        Try
            ' If loading fails, the form still shows the object it already had, which holds only
            ' the identifier.
            Me.Caracteristique = webGeneralData.getInfosCharacteristic(Me.Caracteristique.IDCaracteristique)
        Catch ex As Exception
            Dim Erreur As New FRM_Erreur(ressource.GetString("Error_GettingCharacteristicInfo"), ex.Message & ControlChars.Cr & ex.StackTrace, ressource.GetString("Title_Characteristic"), FRM_Erreur.MessageErreurIcone.Error)
            Erreur.ShowDialog()
            Erreur.Dispose()
        End Try
        'Show characteristic information 
        TBX_CHARACTERISTIC.Text = Me.Caracteristique.Caracteristique
        'If it is a values list, show values
        If Me.Caracteristique.Liste Then
            RDB_VALUESLIST.Checked = True
            ' Valeurs is read here without a Nothing check, so a list characteristic is expected
            ' to come back with its values. The grid gets one row per entry, and the index cell
            ' takes the array position.
            FPS_VALUES_Sheet1.RowCount = Me.Caracteristique.Valeurs.GetUpperBound(0) + 1
            For i = 0 To Me.Caracteristique.Valeurs.GetUpperBound(0)
                FPS_VALUES_Sheet1.Cells(i, FPS_COL_VALUE_INDEX).Value = i
                FPS_VALUES_Sheet1.Cells(i, FPS_COL_VALUE_IDVALUE).Value = Me.Caracteristique.Valeurs(i).IDValeur
                FPS_VALUES_Sheet1.Cells(i, FPS_COL_VALUE_LIBELLE).Value = Me.Caracteristique.Valeurs(i).Libelle
            Next
        Else
            RDB_UNIQUEVALUE.Checked = True
        End If
    End Sub

    'Show icons in the menus
    Private Sub AfficheIcones()
        'Add icons in the context menu
        AjouteIcones(CTXMNU_VALUES, MenuExtender1)
    End Sub

    'Clear message of form's errorprovider
    Private Sub InitErrorProvider()
        ErrorProvider1.SetError(TBX_CHARACTERISTIC, "")
    End Sub

    'Verify field values and display an error message if validations fail. Return true if all fiels were filled in 
    Private Function VerifChampsObligatoires() As Boolean
        VerifChampsObligatoires = True
        'Verifiacation of characteristic name
        If TBX_CHARACTERISTIC.Text = "" Then
            ErrorProvider1.SetError(TBX_CHARACTERISTIC, ressource.GetString("Various_FieldCompulsory"))
            VerifChampsObligatoires = False
        End If
        'Verification of the presence of at least 1 value for a values-list characteristic
        If RDB_VALUESLIST.Checked AndAlso FPS_VALUES_Sheet1.RowCount = Nothing Then
            MessageBox.Show(ressource.GetString("Message_ValueNeeded"), ressource.GetString("Title_Characteristic"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            VerifChampsObligatoires = False
        End If
    End Function

    'Save Characteristic in database
    Private Function EnregistreCharacteristic() As Boolean
        Dim retour As Integer 'Save characteritic method result

        EnregistreCharacteristic = True 'Result of save method : initiate at true

        'Clear errorProvider
        InitErrorProvider()

        'Verify needed field
        If Me.VerifChampsObligatoires Then
            'Mouse cursor turned to "hourglass"
            Call DebutAttente()
            'Update characteristic object
            Me.MiseAJourClasseCaracteristique()
            ' The copy is taken after the object is refreshed from the fields and before the
            ' service call.
            Me.CaracteristiqueSave = DirectCast(Module1.CopyObject(Me.Caracteristique), CCharacteristic)
            'If characteristic's identifier is null, it is a characteristic creation ; else it is a modification
            If Me.Caracteristique.IDCaracteristique = 0 Then
                'Save newcharac in database
                Try
                    ' The service returns the new identifier, or -1 when a characteristic with
                    ' this label already exists. On a SoapException the ID stays 0. Other
                    ' exception types are not caught here.
                    Me.Caracteristique.IDCaracteristique = webGeneralData.saveCharacteristic(Me.Caracteristique, User.IDUser)
                    Me.DialogResult = Windows.Forms.DialogResult.Yes
                Catch ex As SoapException
                    Dim Erreur As New FRM_Erreur(ressource.GetString("Error_SavingCharacteristic"), ex.Message & ControlChars.Cr & ex.StackTrace, ressource.GetString("Title_Characteristic"), FRM_Erreur.MessageErreurIcone.Error)
                    Erreur.ShowDialog()
                    Erreur.Dispose()
                    EnregistreCharacteristic = False
                End Try
                'Error : characteristic alreay exist
                If Me.Caracteristique.IDCaracteristique = -1 Then
                    Dim InfoErreur As New FRM_InfoErreur(ressource.GetString("Title_Characteristic"), ressource.GetString("Error_ExistingCharacteristic"), Nothing, FRM_InfoErreur.MessageErreurIcone.Warning, Nothing, False)
                    InfoErreur.ShowDialog()
                    InfoErreur.Dispose()
                    ' After a duplicate, the ID goes back to 0 (Nothing for an Integer) so the
                    ' next save is again a creation and not a modification of ID -1.
                    Me.Caracteristique.IDCaracteristique = Nothing
                    Me.DialogResult = Windows.Forms.DialogResult.No
                    EnregistreCharacteristic = False
                End If
            Else
                'Modification of existing characteristic
                Try
                    ' If the call throws, retour stays 0, so the duplicate message below is not
                    ' shown as well.
                    retour = webGeneralData.modifyCharacteristic(Me.Caracteristique, User.IDUser)
                    Me.DialogResult = Windows.Forms.DialogResult.Yes
                Catch ex As SoapException
                    Dim Erreur As New FRM_Erreur(ressource.GetString("Error_ModifyingCharacteristic"), ex.Message & ControlChars.Cr & ex.StackTrace, ressource.GetString("Title_Characteristic"), FRM_Erreur.MessageErreurIcone.Error)
                    Erreur.ShowDialog()
                    Erreur.Dispose()
                    EnregistreCharacteristic = False
                End Try
                'Error : another characteristic already has the same label
                If retour = -1 Then
                    Dim InfoErreur As New FRM_InfoErreur(ressource.GetString("Title_Characteristic"), ressource.GetString("Error_ExistingCharacteristic"), Nothing, FRM_InfoErreur.MessageErreurIcone.Warning, Nothing, False)
                    InfoErreur.ShowDialog()
                    InfoErreur.Dispose()
                    Me.DialogResult = Windows.Forms.DialogResult.No
                    EnregistreCharacteristic = False
                End If
            End If
            'If save return no error, save doesn't need to be done at form closure
            If EnregistreCharacteristic Then Changement = False
            'Mouse cursor is back to normal
            Call finAttente(False)
        Else
            EnregistreCharacteristic = False
        End If
    End Function

    'Update the characteristic object with the values of the form fields
    Private Sub MiseAJourClasseCaracteristique()
        Me.Caracteristique.Caracteristique = TBX_CHARACTERISTIC.Text         'Characteristic name
        ' The values list is not copied here because the grid handlers keep Valeurs up to date as
        ' rows are edited, added and deleted.
        Me.Caracteristique.Liste = RDB_VALUESLIST.Checked                   'Characteristic type (list or unit) 
    End Sub

End Class
