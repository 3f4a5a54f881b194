' Keeps the reference data (currencies, conditions, certification codes, inspection items and many
' single-label kinds) that the form shows as a tree of kinds with one spreadsheet grid. AjouteItem
' reads the Tag of the selected tree node and picks one of three paths. Some kinds open a modal
' dialog whose Closing handler fills a shared field such as NewCurrency or NewValue, then save
' through webGeneralData and append a row. Single-label kinds go through CreateGeneralData, and a
' few kinds open non-modal MDI children. RempliSpread reloads the grid from the server, using
' TypeDuNoeud to turn a node tag into a parameter type, and ModifyGeneralData and
' DeleteGeneralData edit or remove rows. AjouteItem clears the shared New* fields after every
' call, so a later cancelled dialog is not read as a new entry.
Imports TalvoVia
Imports FarPoint.Win.Spread.CellType
Imports System.Xml.Serialization
Partial Public Class FRM_GeneralData
    Inherits System.Windows.Forms.Form
#Region "Private Methods"

    ''' <summary>
    ''' Creates one element of the kind chosen in the tree. For the kinds handled in place, the
    ''' server returns the new id, or a negative value when the element already exists. A negative
    ''' value is passed on to FRM_InfoErreur as a warning, and nothing is added. Otherwise one row
    ''' is appended at the bottom with the id in column 0. The final sort and the resets after the
    ''' Select run for every tag, including a tag that matches no Case.
    ''' </summary>
    Private Sub AjouteItem()
        ' The comparison is on the Tag value as a string, so the Case texts must match the tags
        ' given to the tree nodes exactly.
        Select Case TREE_GENERAL_DATA.SelectedNode.Tag
            Case "Node_Currency"
                '***Create Currency
                Dim frmCurrency As New FRM_Currency
                ' The Closing handler is what fills NewCurrency, so it has to be attached before
                ' ShowDialog. The dialog's own return value is not used.
                AddHandler frmCurrency.Closing, AddressOf FRM_CURRENCY_Closing
                frmCurrency.ShowDialog()
                ' The form is disposed before its result is used; from here on, everything comes
                ' from NewCurrency, which the handler has already filled.
                frmCurrency.Dispose()
                ' In VB a string compared with Nothing is compared with the empty string, so both
                ' an unset and an empty label skip the save. Because NewCurrency is reset at the
                ' end of each call, a cancelled dialog lands here too.
                If NewCurrency.Libelle <> Nothing Then
                    Try
                        'Cree l'item dans la BDD
                        DebutAttente()
                        ' saveDoubleElement stores two values for one element, here the label and
                        ' the security rate. Its return value is either the new id or a negative
                        ' value meaning the currency exists.
                        Dim ID As Integer = webGeneralData.saveDoubleElement(RSGeneralData.TypeParametre.Currency, NewCurrency.Libelle, NewCurrency.TauxSecurite, User.IDUser)
                        ' The wait state ends before any dialog is shown. Only SoapException is
                        ' caught below; when it is, this line is skipped and the FinAttente at the
                        ' end of the method ends the wait.
                        FinAttente(False)
                        If ID < 0 Then 'Si Existe Deja
                            Dim frmError As New FRM_InfoErreur(ressource.GetString("Title_Currency"), ressource.GetString("Error_ExistingCurrency"), ID, FRM_InfoErreur.MessageErreurIcone.Warning, Mode.Ajout, False)
                            frmError.ShowDialog()
                            frmError.Dispose()
                        Else 'S'il n'existe pas, l'affichage se fait automatiquement
                            ' The row layout for currencies is id, label, rate. The new row stays
                            ' last only until the SortRows call at the end of the method.
                            With FPS_GENERAL_DATA_Sheet1
                                .RowCount += 1
                                .Cells(.RowCount - 1, 0).Value = ID
                                .Cells(.RowCount - 1, 1).Value = NewCurrency.Libelle
                                .Cells(.RowCount - 1, 2).Value = NewCurrency.TauxSecurite
                            End With
                        End If
                    Catch exp As Web.Services.Protocols.SoapException
                        Dim FErr As New FRM_Erreur(ressource.GetString("Error_SavingCurrency"), exp.Message & vbCr & exp.StackTrace, ressource.GetString("Title_Currency"), FRM_Erreur.MessageErreurIcone.Error)
                        FErr.ShowDialog()
                        FErr.Dispose()
                    End Try
                End If
            Case "Node_Cond"
                Dim frmCond As New FRM_Cond
                ' Unlike the other dialogs, FRM_Cond reports through DialogResult and its own
                ' properties. The form must still be alive when they are read, which is why its
                ' disposal waits until after the Select branch.
                If frmCond.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' Both values are trimmed. Only the condition must be non-empty; the parts
                    ' base may be blank.
                    Dim Cond As String = Trim(frmCond.GetSetCondition)
                    Dim PartsBase As String = Trim(frmCond.GetSetPartsBase)
                    If Cond <> Nothing Then
                        Try
                            'Cree l'item dans la BDD
                            DebutAttente()
                            ' The server receives the parts base first and the condition second.
                            ' The grid shows them the other way round: condition in column 1,
                            ' parts base in column 2.
                            Dim ID As Integer = webGeneralData.saveDoubleElement(RSGeneralData.TypeParametre.Cond, PartsBase, Cond, User.IDUser)
                            FinAttente(False)
                            If ID < 0 Then 'Si Existe Deja
                                MsgBox("Error_ExistingCond", "Title_Cond", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Else 'S'il n'existe pas, l'affichage se fait automatiquement
                                With FPS_GENERAL_DATA_Sheet1
                                    .RowCount += 1
                                    ' On success, IDCond and LibelleCond are set below, and
                                    ' IsFormModal callers read them back through IDNvCond and
                                    ' LibelleNvCond.
                                    .Cells(.RowCount - 1, 0).Value = ID
                                    .Cells(.RowCount - 1, 1).Value = Cond
                                    .Cells(.RowCount - 1, 2).Value = PartsBase
                                    frmCond.Dispose()
                                End With
                                ' Given back to the caller of a modal creation (IDNvCond).
                                IDCond = ID
                                LibelleCond = Cond
                            End If
                        Catch exp As Web.Services.Protocols.SoapException
                            Dim FErr As New FRM_Erreur(ressource.GetString("Error_SavingCond"), exp.Message & vbCr & exp.StackTrace, ressource.GetString("Title_Cond"), FRM_Erreur.MessageErreurIcone.Error)
                            FErr.ShowDialog()
                            FErr.Dispose()
                        End Try
                    End If
                End If
                frmCond.Dispose()
            Case "Node_CertifCode"
                '***Create Certif Code
                Dim frmCertif As New FRM_Certification
                AddHandler frmCertif.Closing, AddressOf FRM_CERTIFICATION_Closing
                frmCertif.ShowDialog()
                frmCertif.Dispose()
                ' NewCertif is filled by FRM_CERTIFICATION_Closing. An empty or Nothing Code means
                ' nothing was entered, and nothing is saved.
                If NewCertif.Code <> Nothing Then
                    Try
                        'Cree l'item dans la BDD
                        DebutAttente()
                        ' Only the code and the category id are sent to the server. The category
                        ' label is kept in NewCertif for display only.
                        Dim ID As Integer = webGeneralData.saveDoubleElement(RSGeneralData.TypeParametre.CertifCode, NewCertif.Code, NewCertif.IDCategorie, User.IDUser)
                        FinAttente(False)
                        If ID < 0 Then 'Si Existe Deja
                            Dim frmError As New FRM_InfoErreur(ressource.GetString("Title_CertifCode"), ressource.GetString("Error_ExistingCertifCode"), ID, FRM_InfoErreur.MessageErreurIcone.Warning, Mode.Ajout, False)
                            frmError.ShowDialog()
                            frmError.Dispose()
                        Else 'S'il n'existe pas, l'affichage se fait automatiquement
                            ' The layout for certification codes has four columns: id, code,
                            ' category id and category label.
                            With FPS_GENERAL_DATA_Sheet1
                                .RowCount += 1
                                .Cells(.RowCount - 1, 0).Value = ID
                                .Cells(.RowCount - 1, 1).Value = NewCertif.Code
                                .Cells(.RowCount - 1, 2).Value = NewCertif.IDCategorie
                                .Cells(.RowCount - 1, 3).Value = NewCertif.Categorie
                            End With
                        End If
                    Catch exp As Web.Services.Protocols.SoapException
                        Dim FErr As New FRM_Erreur(ressource.GetString("Error_SavingCertifCode"), exp.Message & vbCr & exp.StackTrace, ressource.GetString("Title_CertifCode"), FRM_Erreur.MessageErreurIcone.Error)
                        FErr.ShowDialog()
                        FErr.Dispose()
                    End Try
                End If
            Case "Node_RelationTypeAlternate"
                Dim frmRelationType As New FRM_TypeInterchange
                ' FRM_RELATIONTYPEINTERCHANGE_Closing fills NewRelation, which holds both labels,
                ' both type ids and the full-alternate flag.
                AddHandler frmRelationType.Closing, AddressOf FRM_RELATIONTYPEINTERCHANGE_Closing
                frmRelationType.ShowDialog()
                frmRelationType.Dispose()
                If NewRelation.Libelle <> Nothing Then
                    Try
                        DebutAttente()
                        ' saveRelationTypeAlternate returns an array rather than one id. Element 0
                        ' is the id of the relation, or a negative value if it exists. Element 1
                        ' is read only when the relation is not a full alternate.
                        Dim result As Array = webGeneralData.saveRelationTypeAlternate(NewRelation.Libelle, NewRelation.LibelleReciprocite, NewRelation.IDTypeA, NewRelation.IDTypeB, NewRelation.IsFullAlternate, User.IDUser)
                        FinAttente(False)
                        If result(0) < 0 Then 'Si Existe Deja
                            Dim frmError As New FRM_InfoErreur(ressource.GetString("Title_RelationTypeAlternate"), ressource.GetString("Error_ExistingRelationTypeAlternate"), result(0), FRM_InfoErreur.MessageErreurIcone.Warning, Mode.Ajout, False)
                            frmError.ShowDialog()
                            frmError.Dispose()
                        Else 'S'il n'existe pas, l'affichage se fait automatiquement
                            ' A full alternate is shown as one row whose columns 0 and 1 both hold
                            ' result(0). Otherwise two mirrored rows are added. Example: result
                            ' {12, 13} with types A=1 and B=2 gives the row 12, 13, 1, 2, Libelle,
                            ' Reciprocite and then the row 13, 12, 2, 1, Reciprocite, Libelle.
                            If NewRelation.IsFullAlternate Then
                                With FPS_GENERAL_DATA_Sheet1
                                    .RowCount += 1
                                    .Cells(.RowCount - 1, 0).Value = result(0)
                                    .Cells(.RowCount - 1, 1).Value = result(0)
                                    .Cells(.RowCount - 1, 2).Value = NewRelation.IDTypeA
                                    .Cells(.RowCount - 1, 3).Value = NewRelation.IDTypeB
                                    .Cells(.RowCount - 1, 4).Value = NewRelation.Libelle
                                    .Cells(.RowCount - 1, 5).Value = NewRelation.LibelleReciprocite
                                End With
                            Else
                                With FPS_GENERAL_DATA_Sheet1
                                    .RowCount += 1
                                    .Cells(.RowCount - 1, 0).Value = result(0)
                                    .Cells(.RowCount - 1, 1).Value = result(1)
                                    .Cells(.RowCount - 1, 2).Value = NewRelation.IDTypeA
                                    .Cells(.RowCount - 1, 3).Value = NewRelation.IDTypeB
                                    .Cells(.RowCount - 1, 4).Value = NewRelation.Libelle
                                    .Cells(.RowCount - 1, 5).Value = NewRelation.LibelleReciprocite
                                    ' The second row is the reciprocal: ids swapped in columns 0
                                    ' and 1, types swapped in columns 2 and 3, labels swapped in
                                    ' columns 4 and 5.
                                    .RowCount += 1
                                    .Cells(.RowCount - 1, 0).Value = result(1)
                                    .Cells(.RowCount - 1, 1).Value = result(0)
                                    .Cells(.RowCount - 1, 2).Value = NewRelation.IDTypeB
                                    .Cells(.RowCount - 1, 3).Value = NewRelation.IDTypeA
                                    .Cells(.RowCount - 1, 4).Value = NewRelation.LibelleReciprocite
                                    .Cells(.RowCount - 1, 5).Value = NewRelation.Libelle
                                End With
                            End If
                        End If
                    Catch exp As Web.Services.Protocols.SoapException
                        Dim FErr As New FRM_Erreur(ressource.GetString("Error_SavingRelationTypeAlternate"), exp.Message & vbCr & exp.StackTrace, ressource.GetString("Title_RelationTypeAlternate"), FRM_Erreur.MessageErreurIcone.Error)
                        FErr.ShowDialog()
                        FErr.Dispose()
                    End Try
                End If
            Case "Node_Format"
                ' Format, sub document type, characteristic, comments and trays open as non-modal
                ' MDI children of this form's parent. Show returns at once, so this branch neither
                ' saves nor adds a row. Any follow-up happens in the Closing handler attached
                ' here, and FenetresEnfants keeps track of the open child.
                Dim frmFormat As New FRM_Format(Nothing)             'Affiche le Formulaire
                AddHandler frmFormat.Closing, AddressOf FRM_FORMAT_Closing
                frmFormat.MdiParent = Me.MdiParent          'Declare son Pere
                FenetresEnfants.Add(frmFormat)
                frmFormat.Show()
            Case "Node_SubDocType"
                'Créer une fenêtre de création
                Dim frmSubDoType As New FRM_SousTypeDoc(Nothing)             'Affiche le Formulaire
                AddHandler frmSubDoType.Closing, AddressOf FRM_SUBDOC_Closing
                frmSubDoType.MdiParent = Me.MdiParent          'Declare son Pere
                FenetresEnfants.Add(frmSubDoType)
                frmSubDoType.Show()
            Case "Node_Characteristic"
                'Créer une fenêtre de création
                Dim frmCharacteristic As New FRM_Characteristic(Nothing)             'Affiche le Formulaire
                AddHandler frmCharacteristic.Closing, AddressOf FRM_CHARACTERISTIC_Closing
                frmCharacteristic.MdiParent = Me.MdiParent          'Declare son Pere
                FenetresEnfants.Add(frmCharacteristic)
                frmCharacteristic.Show()
            Case "Node_Comments"
                'Créer une fenêtre de création
                Dim frmComment As New FRM_Comments()             'Affiche le Formulaire
                AddHandler frmComment.Closing, AddressOf FRM_COMMENT_Closing
                frmComment.MdiParent = Me.MdiParent          'Declare son Pere
                FenetresEnfants.Add(frmComment)
                ' Comments and trays are opened with the form's own open method rather than Show.
                ' The rest of the set-up is the same as for the other child windows.
                frmComment.open()
            Case "Node_Trays"
                'Créer une fenêtre de création
                Dim frmTray As New FRM_Tray()             'Affiche le Formulaire
                AddHandler frmTray.Closing, AddressOf FRM_TRAY_Closing
                frmTray.MdiParent = Me.MdiParent          'Declare son Pere
                FenetresEnfants.Add(frmTray)
                frmTray.open()
            Case "Node_Incoterms"
                Dim frmIncoterms As New FRM_Incoterm
                ' FRM_INCOTERM_Closing fills NewIncoterm. The label and the abbreviation (Sigle)
                ' are saved as the two values of a double element.
                AddHandler frmIncoterms.Closing, AddressOf FRM_INCOTERM_Closing
                frmIncoterms.ShowDialog()
                frmIncoterms.Dispose()
                If NewIncoterm.Libelle <> Nothing Then
                    Try
                        'Cree l'item dans la BDD
                        DebutAttente()
                        Dim ID As Integer = webGeneralData.saveDoubleElement(RSGeneralData.TypeParametre.Incoterms, NewIncoterm.Libelle, NewIncoterm.Sigle, User.IDUser)
                        FinAttente(False)
                        If ID < 0 Then 'Si Existe Deja
                            Dim frmError As New FRM_InfoErreur(ressource.GetString("Title_Incoterms"), ressource.GetString("Error_ExistingIncoterms"), ID, FRM_InfoErreur.MessageErreurIcone.Warning, Mode.Ajout, False)
                            frmError.ShowDialog()
                            frmError.Dispose()
                        Else 'S'il n'existe pas, l'affichage se fait automatiquement
                            ' The layout for incoterms is id, label, abbreviation.
                            With FPS_GENERAL_DATA_Sheet1
                                .RowCount += 1
                                .Cells(.RowCount - 1, 0).Value = ID
                                .Cells(.RowCount - 1, 1).Value = NewIncoterm.Libelle
                                .Cells(.RowCount - 1, 2).Value = NewIncoterm.Sigle
                            End With
                        End If
                    Catch exp As Web.Services.Protocols.SoapException
                        Dim FErr As New FRM_Erreur(ressource.GetString("Error_SavingIncoterms"), exp.Message & vbCr & exp.StackTrace, ressource.GetString("Title_Incoterms"), FRM_Erreur.MessageErreurIcone.Error)
                        FErr.ShowDialog()
                        FErr.Dispose()
                    End Try
                End If
            Case "Node_Receiving"
                ' Receiving checklist items are entered through FRM_Input with up to 255
                ' characters. FRM_INPUT_Closing copies the entered text into the shared NewValue,
                ' which is tested below.
                Dim frm As New FRM_Input(ressource.GetString("Title_Inspection"), ressource.GetString("Title_Inspection"), "", 255, FRM_Input.TypeDeRetour.Text, System.Windows.Forms.CharacterCasing.Normal)
                AddHandler frm.Closing, AddressOf FRM_INPUT_Closing
                frm.ShowDialog()
                frm.Dispose()
                If NewValue <> Nothing Then
                    Try
                        DebutAttente()
                        ' save takes a single value, unlike saveDoubleElement. Its return value
                        ' follows the same rule: a negative value means the item exists.
                        Dim NewID As Integer = webGeneralData.save(RSGeneralData.TypeParametre.Receiving, NewValue, User.IDUser)
                        FinAttente(False)
                        If NewID < 0 Then
                            Dim frmError As New FRM_InfoErreur(ressource.GetString("Title_CheckList"), ressource.GetString("Error_ExistingInspection"), NewID, FRM_InfoErreur.MessageErreurIcone.Warning, Mode.Ajout, False)
                            frmError.ShowDialog()
                            frmError.Dispose()
                        Else
                            With FPS_GENERAL_DATA_Sheet1
                                .RowCount += 1
                                .Cells(.RowCount - 1, 0).Value = NewID
                                .Cells(.RowCount - 1, 1).Value = NewValue
                                ' The new checklist item starts with 0 in the three extra columns
                                ' 2 to 4. The grid shows nothing else for them until the list is
                                ' reloaded.
                                .Cells(.RowCount - 1, 2).Value = 0
                                .Cells(.RowCount - 1, 3).Value = 0
                                .Cells(.RowCount - 1, 4).Value = 0
                            End With
                        End If
                    Catch exp As Web.Services.Protocols.SoapException
                        Dim FErr As New FRM_Erreur(ressource.GetString("Error_SavingInspection"), exp.Message & vbCr & exp.StackTrace, ressource.GetString("Title_CheckList"), FRM_Erreur.MessageErreurIcone.Error)
                        FErr.ShowDialog()
                        FErr.Dispose()
                    End Try
                End If
            Case "Node_Final"
                ' This is the same flow as the receiving branch, but the item is saved as
                ' TypeParametre.Final. It shares that branch's titles and messages.
                Dim frm As New FRM_Input(ressource.GetString("Title_Inspection"), ressource.GetString("Title_Inspection"), "", 255, FRM_Input.TypeDeRetour.Text, System.Windows.Forms.CharacterCasing.Normal)
                AddHandler frm.Closing, AddressOf FRM_INPUT_Closing
                frm.ShowDialog()
                frm.Dispose()
                If NewValue <> Nothing Then
                    Try
                        DebutAttente()
                        Dim NewID As Integer = webGeneralData.save(RSGeneralData.TypeParametre.Final, NewValue, User.IDUser)
                        FinAttente(False)
                        If NewID < 0 Then
                            Dim frmError As New FRM_InfoErreur(ressource.GetString("Title_CheckList"), ressource.GetString("Error_ExistingInspection"), NewID, FRM_InfoErreur.MessageErreurIcone.Warning, Mode.Ajout, False)
                            frmError.ShowDialog()
                            frmError.Dispose()
                        Else
                            With FPS_GENERAL_DATA_Sheet1
                                .RowCount += 1
                                .Cells(.RowCount - 1, 0).Value = NewID
                                .Cells(.RowCount - 1, 1).Value = NewValue
                                .Cells(.RowCount - 1, 2).Value = 0
                                .Cells(.RowCount - 1, 3).Value = 0
                                .Cells(.RowCount - 1, 4).Value = 0
                            End With
                        End If
                    Catch exp As Web.Services.Protocols.SoapException
                        Dim FErr As New FRM_Erreur(ressource.GetString("Error_SavingInspection"), exp.Message & vbCr & exp.StackTrace, ressource.GetString("Title_CheckList"), FRM_Erreur.MessageErreurIcone.Error)
                        FErr.ShowDialog()
                        FErr.Dispose()
                    End Try
                End If
            Case "Node_CustomerCategory"
                ' Customer categories are limited to 50 characters. The entered text comes back in
                ' NewValue through FRM_INPUT_Closing.
                Dim frm As New FRM_Input(ressource.GetString("Title_CustomerCategory"), ressource.GetString("Title_CustomerCategory"), "", 50, FRM_Input.TypeDeRetour.Text, System.Windows.Forms.CharacterCasing.Normal)
                AddHandler frm.Closing, AddressOf FRM_INPUT_Closing
                frm.ShowDialog()
                frm.Dispose()
                If NewValue <> Nothing Then
                    Try
                        DebutAttente()
                        ' The category is saved as a double element whose second value is the
                        ' empty string. Only the id and the label are shown.
                        Dim NewID As Integer = webGeneralData.saveDoubleElement(RSGeneralData.TypeParametre.CustomerCategory, NewValue, "", User.IDUser)
                        FinAttente(False)
                        If NewID < 0 Then
                            Dim frmError As New FRM_InfoErreur(ressource.GetString("Title_CustomerCategory"), ressource.GetString("Error_ExistingCustomerCategory"), NewID, FRM_InfoErreur.MessageErreurIcone.Warning, Mode.Ajout, False)
                            frmError.ShowDialog()
                            frmError.Dispose()
                        Else
                            With FPS_GENERAL_DATA_Sheet1
                                .RowCount += 1
                                .Cells(.RowCount - 1, 0).Value = NewID
                                .Cells(.RowCount - 1, 1).Value = NewValue
                            End With
                        End If
                    Catch exp As Web.Services.Protocols.SoapException
                        Dim FErr As New FRM_Erreur(ressource.GetString("Error_SavingCustomerCategory"), exp.Message & vbCr & exp.StackTrace, ressource.GetString("Title_CustomerCategory"), FRM_Erreur.MessageErreurIcone.Error)
                        FErr.ShowDialog()
                        FErr.Dispose()
                    End Try
                End If
            Case "Node_VendorCategory"
                Dim frm As New FRM_Input(ressource.GetString("Title_VendorCategory"), ressource.GetString("Title_VendorCategory"), "", 50, FRM_Input.TypeDeRetour.Text, System.Windows.Forms.CharacterCasing.Normal)
                AddHandler frm.Closing, AddressOf FRM_INPUT_Closing
                frm.ShowDialog()
                frm.Dispose()
                If NewValue <> Nothing Then
                    Try
                        DebutAttente()
                        ' Vendor categories follow the customer category flow exactly, with
                        ' TypeParametre.VendorCategory.
                        Dim NewID As Integer = webGeneralData.saveDoubleElement(RSGeneralData.TypeParametre.VendorCategory, NewValue, "", User.IDUser)
                        FinAttente(False)
                        If NewID < 0 Then
                            Dim frmError As New FRM_InfoErreur(ressource.GetString("Title_VendorCategory"), ressource.GetString("Error_ExistingVendorCategory"), NewID, FRM_InfoErreur.MessageErreurIcone.Warning, Mode.Ajout, False)
                            frmError.ShowDialog()
                            frmError.Dispose()
                        Else
                            With FPS_GENERAL_DATA_Sheet1
                                .RowCount += 1
                                .Cells(.RowCount - 1, 0).Value = NewID
                                .Cells(.RowCount - 1, 1).Value = NewValue
                            End With
                        End If
                    Catch exp As Web.Services.Protocols.SoapException
                        Dim FErr As New FRM_Erreur(ressource.GetString("Error_SavingVendorCategory"), exp.Message & vbCr & exp.StackTrace, ressource.GetString("Title_VendorCategory"), FRM_Erreur.MessageErreurIcone.Error)
                        FErr.ShowDialog()
                        FErr.Dispose()
                    End Try
                End If
            Case "Node_DelayPayment"
                ' Single-label kinds go through CreateGeneralData with id in column 0 and label in
                ' column 1. The literal 0 and Nothing given for IDCree and LibelleCree are ByRef
                ' arguments passed as temporaries, so the created id and label are dropped. A
                ' Nothing sheet means the general data grid.
                CreateGeneralData(ressource.GetString("Title_DelayPayment"), ressource.GetString("Title_DelayPayment"), "", 50, FRM_Input.TypeDeRetour.Text, RSGeneralData.TypeParametre.DelayPayment, ressource.GetString("Error_ExistingDelayPayment"), ressource.GetString("Error_SavingDelayPayment"), 0, 1, 0, Nothing, Nothing, System.Windows.Forms.CharacterCasing.Normal)
            Case "Node_ModePayment"
                CreateGeneralData(ressource.GetString("Title_ModePayment"), ressource.GetString("Title_ModePayment"), "", 50, FRM_Input.TypeDeRetour.Text, RSGeneralData.TypeParametre.ModePayment, ressource.GetString("Error_ExistingModePayment"), ressource.GetString("Error_SavingModePayment"), 0, 1, 0, Nothing, Nothing, System.Windows.Forms.CharacterCasing.Normal)
            Case "Node_VAT"
                ' VAT is the only kind here entered with the Percentage return type of FRM_Input.
                ' The entered value is then saved as its text.
                CreateGeneralData(ressource.GetString("Title_VAT"), ressource.GetString("Title_VAT"), "", 50, FRM_Input.TypeDeRetour.Percentage, RSGeneralData.TypeParametre.VAT, ressource.GetString("Error_ExistingVAT"), ressource.GetString("Error_SavingVAT"), 0, 1, 0, Nothing, Nothing, System.Windows.Forms.CharacterCasing.Normal)
            Case "Node_Description"
                ' Here IDDesc and LibelleDesc are passed ByRef, so a successful creation writes
                ' the new id and label into them. IDNvDesc and LibelleNvDesc then return those
                ' values to the caller.
                CreateGeneralData(ressource.GetString("Title_Description"), ressource.GetString("Title_Description"), "", 50, FRM_Input.TypeDeRetour.Text, RSGeneralData.TypeParametre.Description, ressource.GetString("Error_ExistingDescription"), ressource.GetString("Error_SavingDescription"), 0, 1, IDDesc, LibelleDesc, Nothing, System.Windows.Forms.CharacterCasing.Normal)
            Case "Node_Family"
                '***Create Code Famille
                CreateGeneralData(ressource.GetString("Title_Family"), ressource.GetString("Title_Family"), "", 50, FRM_Input.TypeDeRetour.Text, RSGeneralData.TypeParametre.Famille, ressource.GetString("Error_ExistingFamily"), ressource.GetString("Error_SavingFamily"), 0, 1, 0, Nothing, Nothing, System.Windows.Forms.CharacterCasing.Normal)
            Case "Node_MaintenanceAction"
                'Create Maintenance Code
                CreateGeneralData(ressource.GetString("Title_Maintenance"), ressource.GetString("Title_Maintenance"), "", 50, FRM_Input.TypeDeRetour.Text, RSGeneralData.TypeParametre.Maintenance, ressource.GetString("Error_ExistingMaintenance"), ressource.GetString("Error_SavingMaintenance"), 0, 1, 0, Nothing, Nothing, System.Windows.Forms.CharacterCasing.Normal)
            Case "Node_Reliability"
                'Create Reliability Grade
                CreateGeneralData(ressource.GetString("Title_Reliability"), ressource.GetString("Title_Reliability"), "", 50, FRM_Input.TypeDeRetour.Text, RSGeneralData.TypeParametre.Reliability, ressource.GetString("Error_ExistingReliability"), ressource.GetString("Error_SavingReliability"), 0, 1, 0, Nothing, Nothing, System.Windows.Forms.CharacterCasing.Normal)
            Case "Node_CertifType"
                '***Create Certif Type
                CreateGeneralData(ressource.GetString("Title_CertifType"), ressource.GetString("Title_CertifType"), "", 50, FRM_Input.TypeDeRetour.Text, RSGeneralData.TypeParametre.CertifType, ressource.GetString("Error_ExistingCertifType"), ressource.GetString("Error_SavingCertifType"), 0, 1, 0, Nothing, Nothing, System.Windows.Forms.CharacterCasing.Normal)
            Case "Node_TypeAlternate"
                '***Create Type Alternate
                CreateGeneralData(ressource.GetString("Title_TypeAlternate"), ressource.GetString("Title_TypeAlternate"), "", 50, FRM_Input.TypeDeRetour.Text, RSGeneralData.TypeParametre.TypeAlternate, ressource.GetString("Error_ExistingTypeAlternate"), ressource.GetString("Error_SavingTypeAlternate"), 0, 1, 0, Nothing, Nothing, System.Windows.Forms.CharacterCasing.Normal)
            Case "Node_UOM"
                'Create UOM
                Dim NewUOM As New CUOM With {.IDUOM = 0}
                ' The unit-of-measure dialog receives a CUOM id of 0 before it is shown. No row is
                ' appended by this branch.
                Dim frmUOM As New FRM_UOM()
                frmUOM.UOM.IDUOM = NewUOM.IDUOM
                frmUOM.ShowDialog()
                frmUOM.Dispose()
                ' Instead of appending a row, the whole list is reloaded from the server after the
                ' dialog closes. Whatever FRM_UOM stored then appears in the grid.
                RempliSpread()
            Case "Node_Location"
                'Create Location
                CreateGeneralData(ressource.GetString("Title_Location"), ressource.GetString("Title_Location"), "", 50, FRM_Input.TypeDeRetour.Text, RSGeneralData.TypeParametre.Location, ressource.GetString("Error_ExistingLocation"), ressource.GetString("Error_SavingLocation"), 0, 1, 0, Nothing, Nothing, System.Windows.Forms.CharacterCasing.Normal)
            Case "Node_Department"
                'Create Department
                CreateGeneralData(ressource.GetString("Title_Department"), ressource.GetString("Title_Department"), "", 50, FRM_Input.TypeDeRetour.Text, RSGeneralData.TypeParametre.Department, ressource.GetString("Error_ExistingDepartment"), ressource.GetString("Error_SavingDepartment"), 0, 1, 0, Nothing, Nothing, System.Windows.Forms.CharacterCasing.Normal)
            Case "Node_Job"
                'Create Job
                CreateGeneralData(ressource.GetString("Title_Job"), ressource.GetString("Title_Job"), "", 255, FRM_Input.TypeDeRetour.Text, RSGeneralData.TypeParametre.Job, ressource.GetString("Error_ExistingJob"), ressource.GetString("Error_SavingJob"), 0, 1, 0, Nothing, Nothing, System.Windows.Forms.CharacterCasing.Normal)
            Case "Node_Effectivity"
                'Create Effectivity
                CreateGeneralData(ressource.GetString("Title_Effectivity"), ressource.GetString("Title_Effectivity"), "", 255, FRM_Input.TypeDeRetour.Text, RSGeneralData.TypeParametre.Effectivity, ressource.GetString("Error_ExistingEffectivity"), ressource.GetString("Error_SavingEffectivity"), 0, 1, 0, Nothing, Nothing, System.Windows.Forms.CharacterCasing.Normal)
            Case "Node_MilSpec"
                'Create Mil Spec
                CreateGeneralData(ressource.GetString("Title_MilSpec"), ressource.GetString("Title_MilSpec"), "", 50, FRM_Input.TypeDeRetour.Text, RSGeneralData.TypeParametre.MilSpec, ressource.GetString("Error_ExistingMilSpec"), ressource.GetString("Error_SavingMilSpec"), 0, 1, 0, Nothing, Nothing, System.Windows.Forms.CharacterCasing.Normal)
            Case "Node_NATOSpec"
                CreateGeneralData(ressource.GetString("Title_NATOSpec"), ressource.GetString("Title_NATOSpec"), "", 50, FRM_Input.TypeDeRetour.Text, RSGeneralData.TypeParametre.NATOSpec, ressource.GetString("Error_ExistingNATOSpec"), ressource.GetString("Error_SavingNATOSpec"), 0, 1, 0, Nothing, Nothing, System.Windows.Forms.CharacterCasing.Normal)
            Case "Node_OtherSpec"
                CreateGeneralData(ressource.GetString("Title_OtherSpec"), ressource.GetString("Title_OtherSpec"), "", 50, FRM_Input.TypeDeRetour.Text, RSGeneralData.TypeParametre.OtherSpec, ressource.GetString("Error_ExistingOtherSpec"), ressource.GetString("Error_SavingOtherSpec"), 0, 1, 0, Nothing, Nothing, System.Windows.Forms.CharacterCasing.Normal)
            Case "Node_CustomTariffHeading"
                'Create Custom Tariff Heading
                CreateGeneralData(ressource.GetString("Title_CustomTariffHeading"), ressource.GetString("Title_CustomTariffHeading"), "", 50, FRM_Input.TypeDeRetour.Text, RSGeneralData.TypeParametre.CustomTariffHeading, ressource.GetString("Error_ExistingCustomTariffHeading"), ressource.GetString("Error_SavingCustomTariffHeading"), 0, 1, 0, Nothing, Nothing, System.Windows.Forms.CharacterCasing.Normal)
            Case "Node_Documentation"
                'Create Documentation
                CreateGeneralData(ressource.GetString("Title_Documentation"), ressource.GetString("Title_Documentation"), "", 50, FRM_Input.TypeDeRetour.Text, RSGeneralData.TypeParametre.Documentation, ressource.GetString("Error_ExistingDocumentation"), ressource.GetString("Error_SavingDocumentation"), 0, 1, 0, Nothing, Nothing, System.Windows.Forms.CharacterCasing.Normal)
            Case "Node_Trace"
                'Create Trace
                CreateGeneralData(ressource.GetString("Header_Trace"), ressource.GetString("Header_Trace"), "", 50, FRM_Input.TypeDeRetour.Text, RSGeneralData.TypeParametre.Trace, ressource.GetString("Error_ExistingDocumentation"), ressource.GetString("Error_SavingDocumentation"), 0, 1, 0, Nothing, Nothing, System.Windows.Forms.CharacterCasing.Normal)
            Case "Node_ImportLicence"
                'Create Import Licence
                CreateGeneralData(ressource.GetString("Title_ImportLicence"), ressource.GetString("Title_ImportLicence"), "", 50, FRM_Input.TypeDeRetour.Text, RSGeneralData.TypeParametre.ImportLicence, ressource.GetString("Error_ExistingImportLicence"), ressource.GetString("Error_SavingImportLicence"), 0, 1, 0, Nothing, Nothing, System.Windows.Forms.CharacterCasing.Normal)
            Case "Node_Cost"
                'Create Cost
                CreateGeneralData(ressource.GetString("Title_Cost"), ressource.GetString("Title_Cost"), "", 50, FRM_Input.TypeDeRetour.Text, RSGeneralData.TypeParametre.Cost, ressource.GetString("Error_ExistingCost"), ressource.GetString("Error_SavingCost"), 0, 1, 0, Nothing, Nothing, System.Windows.Forms.CharacterCasing.Normal)
            Case "Node_ATAChapter"
                'Create ATA
                CreateGeneralData(ressource.GetString("Title_ATAChapter"), ressource.GetString("Title_ATAChapter"), "", 50, FRM_Input.TypeDeRetour.Text, RSGeneralData.TypeParametre.Ata, ressource.GetString("Error_ExistingATAChapter"), ressource.GetString("Error_SavingATAChapter"), 0, 1, 0, Nothing, Nothing, System.Windows.Forms.CharacterCasing.Normal)
            Case "Node_Certification"
                'Create Certification
                CreateGeneralData(ressource.GetString("Title_Certification"), ressource.GetString("Title_Certification"), "", 50, FRM_Input.TypeDeRetour.Text, RSGeneralData.TypeParametre.Certification, ressource.GetString("Error_ExistingCertification"), ressource.GetString("Error_SavingCertification"), 0, 1, 0, Nothing, Nothing, System.Windows.Forms.CharacterCasing.Normal)
            Case "Node_ReceiptType"
                CreateGeneralData(ressource.GetString("Title_ReceiptType"), ressource.GetString("Title_ReceiptType"), "", 50, FRM_Input.TypeDeRetour.Text, RSGeneralData.TypeParametre.ReceiptType, ressource.GetString("Error_ExistingReceiptType"), ressource.GetString("Error_SavingReceiptType"), 0, 1, 0, Nothing, Nothing, System.Windows.Forms.CharacterCasing.Normal)
            Case "Node_DeliveryType"
                CreateGeneralData(ressource.GetString("Title_DeliveryType"), ressource.GetString("Title_DeliveryType"), "", 50, FRM_Input.TypeDeRetour.Text, RSGeneralData.TypeParametre.DeliveryType, ressource.GetString("Error_ExistingDeliveryType"), ressource.GetString("Error_SavingDeliveryType"), 0, 1, 0, Nothing, Nothing, System.Windows.Forms.CharacterCasing.Normal)
        End Select
        ' SortRows sorts all rows on column 1 in ascending order and shows the sort indicator.
        ' This runs after every branch, so a row appended at the bottom moves to its sorted place.
        ' It also runs when nothing was added.
        FPS_GENERAL_DATA_Sheet1.SortRows(1, True, True)
        ' These shared fields are filled by the Closing handlers of the dialogs above. Clearing
        ' them means that in the next call, a dialog closed without input leaves them empty, and
        ' the tests on them skip the save.
        NewValue = Nothing
        NewCertif = Nothing
        NewIncoterm = Nothing
        NewTypeAlternate = Nothing
        NewCurrency = Nothing
        NewRelation = Nothing
        ' Ends the wait state in case a branch left it on, for example after a SoapException that
        ' skipped the FinAttente following the server call.
        FinAttente(False)
    End Sub

#End Region

#Region "Création, modification et suppression d'éléments simples"

    ''' <summary>
    ''' Asks for a new element (FRM_Input) and saves it; an element that exists already is refused
    ''' (ErreurExiste). The new element is added to the sheet (default: the general data sheet)
    ''' with its id in ColID and its label in ColLibelle, and given back in IDCree and LibelleCree.
    ''' </summary>
    Public Sub CreateGeneralData(ByVal Titre As String, ByVal Libelle As String, ByVal ValeurDefaut As String, ByVal LongueurMax As Integer, _
                                 ByVal TypeRetour As FRM_Input.TypeDeRetour, ByVal TypeParametre As RSGeneralData.TypeParametre, _
                                 ByVal ErreurExiste As String, ByVal ErreurEnregistrement As String, ByVal ColID As Integer, ByVal ColLibelle As Integer, _
                                 Optional ByRef IDCree As Integer = 0, Optional ByRef LibelleCree As String = Nothing, Optional ByVal Sheet As FarPoint.Win.Spread.SheetView = Nothing, _
                                 Optional ByVal Casse As System.Windows.Forms.CharacterCasing = CharacterCasing.Normal)
        ' Sheet is optional and defaults to the general data grid, so other grids can reuse the
        ' same create flow with their own column positions.
        If Sheet Is Nothing Then Sheet = FPS_GENERAL_DATA_Sheet1
        ' The input dialog is modal, and Casse sets the character casing of the entry box.
        Dim Saisie As New FRM_Input(Titre, Libelle, ValeurDefaut, LongueurMax, TypeRetour, Casse)
        Saisie.ShowDialog()
        ' The value is read and trimmed before the dialog is disposed. Entering only spaces
        ' therefore gives an empty value.
        Dim Valeur As String = Trim(Saisie.Valeur)
        Saisie.Dispose()
        ' An empty value, whether cancelled or blank, leaves without calling the server. IDCree
        ' and LibelleCree then keep the values they came in with.
        If Valeur = "" Then Exit Sub
        Try
            DebutAttente()
            ' The server returns the new id, or a negative value when the element already exists.
            Dim ID As Integer = webGeneralData.save(TypeParametre, Valeur, User.IDUser)
            FinAttente(False)
            If ID < 0 Then
                ' The negative id is passed to the warning dialog with Mode.Ajout, together with
                ' the caller's duplicate message.
                Dim frmError As New FRM_InfoErreur(Titre, ErreurExiste, ID, FRM_InfoErreur.MessageErreurIcone.Warning, Mode.Ajout, False)
                frmError.ShowDialog()
                frmError.Dispose()
            Else
                ' The new row is appended at the end, with the id in ColID and the trimmed label
                ' in ColLibelle. Sorting is left to the caller; AjouteItem sorts after every
                ' creation.
                With Sheet
                    .RowCount += 1
                    .Cells(.RowCount - 1, ColID).Value = ID
                    .Cells(.RowCount - 1, ColLibelle).Value = Valeur
                End With
                ' Only a successful save writes back to the ByRef outputs.
                IDCree = ID
                LibelleCree = Valeur
            End If
        Catch ex As Exception
            FinAttente(False)
            Dim FErr As New FRM_Erreur(ErreurEnregistrement, ex.Message & vbCr & ex.StackTrace, Titre, FRM_Erreur.MessageErreurIcone.Error)
            FErr.ShowDialog()
            FErr.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Asks for the new label of the element IDElement of the active row (FRM_Input, starting from
    ''' its label) and saves it; a label that exists already is refused (ErreurExiste).
    ''' </summary>
    Public Sub ModifyGeneralData(ByVal Titre As String, ByVal Libelle As String, ByVal ValeurActuelle As String, ByVal LongueurMax As Integer, _
                                 ByVal TypeRetour As FRM_Input.TypeDeRetour, ByVal TypeParametre As RSGeneralData.TypeParametre, _
                                 ByVal ErreurExiste As String, ByVal ErreurModification As String, ByVal IDElement As Integer, ByVal ColLibelle As Integer)
        ' No casing argument is passed, so the dialog uses its own default casing. The current
        ' label is shown as the starting text.
        Dim Saisie As New FRM_Input(Titre, Libelle, ValeurActuelle, LongueurMax, TypeRetour)
        Saisie.ShowDialog()
        Dim Valeur As String = Trim(Saisie.Valeur)
        Saisie.Dispose()
        ' Nothing is sent to the server when the trimmed entry is empty or equals the current
        ' label. Example: "  Euro " against the current "Euro" trims to "Euro" and exits.
        If Valeur = "" OrElse Valeur = ValeurActuelle Then Exit Sub
        Try
            DebutAttente()
            ' modify returns 0 on success. Any other value is treated as a duplicate-label refusal
            ' and passed to the warning dialog.
            Dim Retour As Integer = webGeneralData.modify(TypeParametre, IDElement, Valeur, User.IDUser)
            FinAttente(False)
            If Retour <> 0 Then
                Dim frmError As New FRM_InfoErreur(Titre, ErreurExiste, Retour, FRM_InfoErreur.MessageErreurIcone.Warning)
                frmError.ShowDialog()
                frmError.Dispose()
            Else
                ' The new label is written into the active row of the general data grid. The
                ' active row must therefore still be the edited element's row when this method
                ' runs.
                FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, ColLibelle).Value = Valeur
            End If
        Catch ex As Exception
            ' On any failure, the wait state ends before the error dialog, and the grid keeps the
            ' old label.
            FinAttente(False)
            Dim FErr As New FRM_Erreur(ErreurModification, ex.Message & vbCr & ex.StackTrace, Titre, FRM_Erreur.MessageErreurIcone.Error)
            FErr.ShowDialog()
            FErr.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Deletes, after confirmation (Question), the elements of the selected rows of the sheet
    ''' (default: the general data sheet), read from ColID. The elements still used elsewhere are
    ''' kept and listed (ErreurUtilise, errors of the mode ModeErreur); the rows of the others go.
    ''' </summary>
    Public Sub DeleteGeneralData(ByVal Titre As String, ByVal Question As String, ByVal TypeParametre As RSGeneralData.TypeParametre, _
                                 ByVal ErreurUtilise As String, ByVal ErreurSuppression As String, ByVal ModeErreur As Mode, _
                                 ByVal ColID As Integer, ByVal ColLibelle As Integer, ByVal Sheet As FarPoint.Win.Spread.SheetView)
        ' Sheet is not optional, but Nothing is still accepted and means the general data grid.
        If Sheet Is Nothing Then Sheet = FPS_GENERAL_DATA_Sheet1
        Dim Lignes As New List(Of Integer)
        ' A row counts as selected when its label cell is selected, so a selection made only in
        ' other columns is not picked up.
        For i As Integer = 0 To Sheet.RowCount - 1
            If Sheet.IsSelected(i, ColLibelle) Then Lignes.Add(i)
        Next
        ' With no selection, the active row is used, provided the sheet has rows and the active
        ' index is valid.
        If Lignes.Count = 0 AndAlso Sheet.ActiveRowIndex >= 0 AndAlso Sheet.RowCount > 0 Then Lignes.Add(Sheet.ActiveRowIndex)
        ' With no row to delete, the method leaves before any confirmation.
        If Lignes.Count = 0 Then Exit Sub
        ' The confirmation defaults to No (Button2), so pressing Enter does not delete.
        If MessageBox.Show(Question, Titre, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.Yes Then Exit Sub

        ' IDs(k) is the id of row Lignes(k). Both lists keep the same index order, and the loop
        ' that removes rows depends on that.
        Dim IDs(Lignes.Count - 1) As Integer
        For k As Integer = 0 To Lignes.Count - 1
            IDs(k) = CInt(Sheet.Cells(Lignes(k), ColID).Value)
        Next
        Try
            DebutAttente()
            ' All chosen ids are sent in a single call. A negative return value is the number of
            ' an error session, negated, listing the elements the server refused to delete.
            Dim Retour As Integer = webGeneralData.delete(TypeParametre, IDs)
            ' Elements kept because they are used: their ids are the CHAMPS1 of the error session.
            Dim Gardes As New List(Of Integer)
            If Retour < 0 Then
                ' The session number is -Retour. Its rows are read in the mode given by the
                ' caller.
                Dim Erreurs As DataSet = webErrorInfo.GetInfoError(ModeErreur, -Retour)
                For Each r As DataRow In Erreurs.Tables(0).Rows
                    ' Only numeric CHAMPS1 values are taken, which skips DBNull or text entries in
                    ' the session rows.
                    If IsNumeric(ConvertDBNull(r("CHAMPS1"), "")) Then Gardes.Add(CInt(r("CHAMPS1")))
                Next
            End If
            ' Rows are removed from the last one back. Removing a row then cannot shift the index
            ' of a row not yet handled. Example: with Lignes {2, 5}, row 5 goes first and row 2 is
            ' still at index 2.
            For k As Integer = Lignes.Count - 1 To 0 Step -1
                ' A row is removed only when its id was not reported as kept. On success every
                ' chosen row goes.
                If Not Gardes.Contains(IDs(k)) Then Sheet.RemoveRows(Lignes(k), 1)
            Next
            ' The wait ends after the grid is updated and before the warning, which lists the kept
            ' elements from the same session.
            FinAttente(False)
            If Retour < 0 Then
                Dim frmError As New FRM_InfoErreur(Titre, ErreurUtilise, -Retour, FRM_InfoErreur.MessageErreurIcone.Warning, ModeErreur, True)
                frmError.ShowDialog()
                frmError.Dispose()
            End If
        Catch ex As Exception
            ' If the server call throws, no row has been removed yet, so the grid still shows
            ' every chosen element.
            FinAttente(False)
            Dim FErr As New FRM_Erreur(ErreurSuppression, ex.Message & vbCr & ex.StackTrace, Titre, FRM_Erreur.MessageErreurIcone.Error)
            FErr.ShowDialog()
            FErr.Dispose()
        End Try
    End Sub

#End Region

#Region "Remplissage de la liste"

    ''' <summary>
    ''' Fills the list of the selected kind of data: each column laid out by MiseEnFormeSpread takes
    ''' the field it names (its DataField) from the rows the server gives.
    ''' </summary>
    Private Sub RempliSpread()
        ' Donnees stays Nothing when loading fails or the node has no list. Either way the grid
        ' ends up empty below.
        Dim Donnees As DataSet = Nothing
        Try
            DebutAttente()
            ' Formats, sub document types and miscellaneous parameters each have their own server
            ' call. Every other node goes through TypeDuNoeud, and a tag it does not know loads
            ' nothing.
            Select Case CStr(TREE_GENERAL_DATA.SelectedNode.Tag)
                Case "Node_Format" : Donnees = webDocType.getFormatListe()
                Case "Node_SubDocType" : Donnees = webDocType.getSubDocTypeListe()
                Case "Node_MiscParam" : Donnees = webGeneralData.getMiscParams()
                Case Else
                    Dim Type As RSGeneralData.TypeParametre
                    If TypeDuNoeud(CStr(TREE_GENERAL_DATA.SelectedNode.Tag), Type) Then Donnees = webGeneralData.getListe(Type)
            End Select
            FinAttente(False)
        Catch ex As Exception
            FinAttente(False)
            Dim FErr As New FRM_Erreur(ressource.GetString("Error_GettingList"), ex.Message & vbCr & ex.StackTrace, Me.Text, FRM_Erreur.MessageErreurIcone.Error)
            FErr.ShowDialog()
            FErr.Dispose()
        End Try

        ' The grid is cleared even when loading failed, so stale rows of the previous node are
        ' never left in place.
        Dim Sheet As FarPoint.Win.Spread.SheetView = FPS_GENERAL_DATA_Sheet1
        Sheet.RowCount = 0
        If Donnees Is Nothing OrElse Donnees.Tables.Count = 0 Then Exit Sub
        Dim Table As DataTable = Donnees.Tables(0)
        ' Row count is set from the first table only; any other table in the DataSet is ignored.
        Sheet.RowCount = Table.Rows.Count
        ' The binding is driven by the grid's columns. A column is filled from the table field
        ' named in its DataField, so changing a column's DataField changes what it shows.
        For c As Integer = 0 To Sheet.ColumnCount - 1
            Dim Champ As String = Sheet.Columns(c).DataField
            ' Columns with no DataField, or naming a field the table lacks, are left empty rather
            ' than raising an error.
            If String.IsNullOrEmpty(Champ) OrElse Not Table.Columns.Contains(Champ) Then Continue For
            For r As Integer = 0 To Table.Rows.Count - 1
                ' DBNull values go through ConvertDBNull before they reach the cell.
                Sheet.Cells(r, c).Value = ConvertDBNull(Table.Rows(r)(Champ))
            Next
        Next
    End Sub

    ''' <summary>
    ''' The kind of data (RSGeneralData.TypeParametre) of a node of the tree.
    ''' </summary>
    Private Function TypeDuNoeud(ByVal Noeud As String, ByRef Type As RSGeneralData.TypeParametre) As Boolean
        ' Returns True and sets Type for a known node tag. For any other tag it returns False and
        ' leaves Type as it came in. The callers load a list only on True.
        Select Case Noeud
            Case "Node_Currency" : Type = RSGeneralData.TypeParametre.Currency
            Case "Node_DelayPayment" : Type = RSGeneralData.TypeParametre.DelayPayment
            Case "Node_ModePayment" : Type = RSGeneralData.TypeParametre.ModePayment
            Case "Node_VAT" : Type = RSGeneralData.TypeParametre.VAT
            Case "Node_Description" : Type = RSGeneralData.TypeParametre.Description
            Case "Node_Family" : Type = RSGeneralData.TypeParametre.Family
            Case "Node_MaintenanceAction" : Type = RSGeneralData.TypeParametre.Maintenance
            Case "Node_Reliability" : Type = RSGeneralData.TypeParametre.Reliability
            Case "Node_CertifType" : Type = RSGeneralData.TypeParametre.CertifType
            Case "Node_CertifCode" : Type = RSGeneralData.TypeParametre.CertifCode
            Case "Node_TypeAlternate" : Type = RSGeneralData.TypeParametre.TypeAlternate
            Case "Node_RelationTypeAlternate" : Type = RSGeneralData.TypeParametre.RelationTypeAlternate
            Case "Node_Cond" : Type = RSGeneralData.TypeParametre.Cond
            Case "Node_UOM" : Type = RSGeneralData.TypeParametre.UOM
            Case "Node_Location" : Type = RSGeneralData.TypeParametre.Localisation
            Case "Node_Country" : Type = RSGeneralData.TypeParametre.Country
            Case "Node_CustomerCategory" : Type = RSGeneralData.TypeParametre.CustomerCategory
            Case "Node_VendorCategory" : Type = RSGeneralData.TypeParametre.VendorCategory
            Case "Node_Department" : Type = RSGeneralData.TypeParametre.Department
            Case "Node_Incoterms" : Type = RSGeneralData.TypeParametre.Incoterm
            Case "Node_Receiving" : Type = RSGeneralData.TypeParametre.ReceivingCheckListItem
            Case "Node_Final" : Type = RSGeneralData.TypeParametre.FinalCheckListItem
            Case "Node_Job" : Type = RSGeneralData.TypeParametre.Job
            Case "Node_Effectivity" : Type = RSGeneralData.TypeParametre.Effectivity
            Case "Node_Characteristic" : Type = RSGeneralData.TypeParametre.Characteristic
            Case "Node_MilSpec" : Type = RSGeneralData.TypeParametre.MilitarySpec
            Case "Node_NATOSpec" : Type = RSGeneralData.TypeParametre.NATOSpec
            Case "Node_OtherSpec" : Type = RSGeneralData.TypeParametre.OtherSpec
            Case "Node_CustomTariffHeading" : Type = RSGeneralData.TypeParametre.CustomTariffHeading
            Case "Node_Documentation" : Type = RSGeneralData.TypeParametre.Documentation
            Case "Node_Trace" : Type = RSGeneralData.TypeParametre.Trace
            Case "Node_ImportLicence" : Type = RSGeneralData.TypeParametre.ImportLicence
            Case "Node_ATAChapter" : Type = RSGeneralData.TypeParametre.ATAChapter
            Case "Node_Cost" : Type = RSGeneralData.TypeParametre.Cost
            Case "Node_Certification" : Type = RSGeneralData.TypeParametre.Certification
            Case "Node_ReceiptType" : Type = RSGeneralData.TypeParametre.TypeReceipt
            Case "Node_DeliveryType" : Type = RSGeneralData.TypeParametre.TypeDelivery
            Case "Node_Comments" : Type = RSGeneralData.TypeParametre.Commentaire
            Case "Node_Trays" : Type = RSGeneralData.TypeParametre.Tray
            Case Else : Return False
        End Select
        Return True
    End Function

#End Region


    Private Sub AfficheIcones()
        ' The form's icons are set through AjouteIconesFenetre with MenuExtender1.
        AjouteIconesFenetre(Me, MenuExtender1)
    End Sub

#Region "Éléments créés en mode modal"

    ''' <summary>
    ''' The element created when the window was opened to create a condition, a description or a
    ''' unit of measure (open with IsFormModal).
    ''' </summary>
    Public ReadOnly Property IDNvCond() As Integer
        Get
            ' IDCond is set by the condition branch of AjouteItem, and only after the server
            ' accepted the new condition.
            Return IDCond
        End Get
    End Property

    Public ReadOnly Property LibelleNvCond() As String
        Get
            Return LibelleCond
        End Get
    End Property

    Public ReadOnly Property IDNvDesc() As Integer
        Get
            ' IDDesc is written through the ByRef argument that the description branch of
            ' AjouteItem passes to CreateGeneralData.
            Return IDDesc
        End Get
    End Property

    Public ReadOnly Property LibelleNvDesc() As String
        Get
            Return LibelleDesc
        End Get
    End Property

    Public ReadOnly Property IDNvUOM() As Integer
        Get
            Return IDUOM
        End Get
    End Property

    Public ReadOnly Property LibelleNvUOM() As String
        Get
            Return LibelleUOM
        End Get
    End Property

#End Region

End Class
