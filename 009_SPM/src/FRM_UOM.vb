Imports System.ComponentModel
Imports TalvoVia

Public Class FRM_UOM

    ''' <summary>
    ''' Objet UOM à modifier ou créer
    ''' </summary>
    Public UOM As New CUOMBase

    Private Changement As Boolean = False


    ''' <summary>
    ''' Ouverture du formulaire des unités de mesure si il n'est pas déjà ouvert
    ''' </summary>
    Public Function open() As Boolean
        Dim enfant As Form
        For Each enfant In Me.MdiParent.MdiChildren
            ' A second form for the same IDUOM is disposed and the open one is brought forward
            ' instead. A new unit has IDUOM 0, so a second new-unit form also gives way to the
            ' first.
            If TypeOf enfant Is SPM.FRM_UOM And enfant IsNot Me Then
                If CType(enfant, SPM.FRM_UOM).UOM.IDUOM = UOM.IDUOM Then

                    Me.Dispose()
                    enfant.Activate()
                    Return False
                End If
            End If
        Next
        enfant = Nothing

        Me.Show()
        Return True
    End Function

    ''' <summary>
    ''' Récupère les données de l'UOM et affiche le formulaire.
    ''' </summary>
    Private Sub FRM_UOM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' While this flag is set, filling the fields does not mark the form as changed.
        ChargementEnCours = True
        DebutAttente()
        InitStyle(Me)

        ' The server copy must replace UOM before the combo and checkbox are set from UOM.Unite
        ' and UOM.Coef.
        getInfosUOM()

        InitPanelReferenceConversion()

        AfficheInfos()

        FinAttente(False)
        ChargementEnCours = False
    End Sub

    ''' <summary>
    ''' Lors de la fermeture du formulaire, l'utilisateur peut choisir Oui, Non, Cancel
    ''' </summary>
    Public Sub FRM_UOM_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        Me.Activate()
        If Changement Then
            ' Button2 is No, so pressing Enter closes without saving.
            Dim rep As System.Windows.Forms.DialogResult = MessageBox.Show(ressource.GetString("Question_SaveBeforeClosing"), ressource.GetString("Title_Tray"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If rep = Windows.Forms.DialogResult.Yes Then
                If EnregistreUOM() = False Then
                    ' A failed save keeps the form open.
                    e.Cancel = True
                    Me.DialogResult = Windows.Forms.DialogResult.Abort
                Else
                    Me.DialogResult = Windows.Forms.DialogResult.Yes
                End If
            ElseIf rep = Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
                Me.DialogResult = Windows.Forms.DialogResult.Abort
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enregistre les données de l'UOM
    ''' </summary>
    Private Function EnregistreUOM() As Boolean
        Dim res As Integer
        Try
            If UOM.IDUOM <> 0 Then
                ' CDec parses with the current culture, so the decimal separator follows the user's
                ' regional settings.
                UOM.Coef = CDec(TBX_Coef.Text)
                UOM.Defaut = False
                ' Unchecking the reference box sets SelectedValue to 0. If no row matches,
                ' CInt(Nothing) also gives 0, which is read back as "no reference unit".
                UOM.Unite = CInt(CBX_Base_Unit.SelectedValue)
                UOM.Libelle = TBX_Libelle.Text
            Else
                UOM.Coef = CType(TBX_Coef.Text, Decimal)
                UOM.Defaut = False
                UOM.Unite = CInt(CBX_Base_Unit.SelectedValue)
                UOM.Libelle = TBX_Libelle.Text
            End If
        Catch ex As InvalidCastException
            Dim f As New FRM_Erreur(ressource.GetString("Error_ModifyingTray"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Tray"), FRM_Erreur.MessageErreurIcone.Error)
            f.ShowDialog()
            f.Dispose()
            Return False
        End Try
        ' IDUOM 0 is created with saveUOM; any other id is updated with modifyUOM.
        If UOM.IDUOM = 0 Then '0 = nouvelle unite à créer
            Try
                'création de l'UOM
                res = webGeneralData.saveUOM(Me.UOM, User.IDUser)
                Me.DialogResult = Windows.Forms.DialogResult.Yes
                ' A nonzero res reaches End Function and returns False, which cancels the close.
                If res = 0 Then
                    Return True
                End If
            Catch ex As Exception
                Dim f As New FRM_Erreur(ressource.GetString("Error_ModifyingTray"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Tray"), FRM_Erreur.MessageErreurIcone.Error)
                f.ShowDialog()
                f.Dispose()
                Return False
            End Try
        Else
            Try
                'modification d'une UOM
                res = webGeneralData.modifyUOM(Me.UOM, User.IDUser)
                Me.DialogResult = Windows.Forms.DialogResult.Yes
                If res = 0 Then
                    Return True
                End If
            Catch ex As Exception
                Dim f As New FRM_Erreur(ressource.GetString("Error_ModifyingTray"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Tray"), FRM_Erreur.MessageErreurIcone.Error)
                f.ShowDialog()
                f.Dispose()
                Return False
            End Try
        End If
    End Function

    Private ChargementEnCours As Boolean


    ''' <summary>
    ''' En cas de modification d'un des champs, le flag Change est mis à True
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBX_Base_Unit.SelectedIndexChanged, TBX_Libelle.TextChanged, TBX_Coef.TextChanged
        ' Shared by the combo and both text boxes.
        If ChargementEnCours = False Then
            Changement = True
        End If
    End Sub

#Region "GroupBox Infos UOM"
    ''' <summary>
    ''' Récupèration des données de l'UOM
    ''' </summary>
    Private Sub getInfosUOM()
        If UOM.IDUOM <> 0 Then
            Try
                ' If the call fails, the UOM passed in by the caller is kept.
                Me.UOM = webGeneralData.getUOM(UOM.IDUOM)
            Catch ex As Exception
                Dim f As New FRM_Erreur(ressource.GetString("Error_GettingTray"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Tray"), FRM_Erreur.MessageErreurIcone.Error)
                f.ShowDialog()
                f.Dispose()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Affichage des infos de l'UOM
    ''' </summary>
    Private Sub AfficheInfos()
        If UOM.IDUOM <> 0 Then
            TBX_Libelle.Text = Me.UOM.Libelle
            UpdatePanelReferenceConversion()
        Else

            CBX_Base_Unit.Text = "no unit"
        End If

    End Sub

#End Region

#Region "GroupBox Reference de Conversion"

    '''<summary>
    ''' peuple le comboBox CBX_Base_Unit des UOM's
    ''' </summary>
    Private Sub InitPanelReferenceConversion()
        Dim ds As DataSet

        Try
            ds = webGeneralData.getListeUOM
            CBX_Base_Unit.DataSource = ds.Tables(0)
            Me.CBX_Base_Unit.DisplayMember = "libelle"
            Me.CBX_Base_Unit.ValueMember = "iduom"

            ''Si UnitOfMeasure est définie comme référence
            If UOM.Unite = 0 Then
                CHB_SelectRef.Checked = False
            Else

                ' Setting Checked raises CheckedChanged, which already refreshes the panel. The
                ' explicit call after it covers the case where Checked stays False and no event
                ' fires.
                CHB_SelectRef.Checked = True
            End If

            UpdatePanelReferenceConversion()

        Catch ex As Exception
            Dim f As New FRM_Erreur(ressource.GetString("Error_GettingSubDocTypesList"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_SubDocTypesList"), FRM_Erreur.MessageErreurIcone.Error)
            f.ShowDialog()
            f.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' BTN_OK à cliquer met à jour les infos surle formulaire
    ''' </summary>
    Private Sub BTN_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_OK.Click

        ' Saving happens in the Closing handler, and only if a field changed.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Changement d'état du CheckBox selct de la base de référence
    ''' </summary>
    Private Sub CHB_SelectRef_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHB_SelectRef.CheckedChanged
        UpdatePanelReferenceConversion()
    End Sub

    ''' <summary>
    ''' Mise à jour de la partie ReferenceDeConversion <remarks>CheckBox SelectReference, TextBox coef, Combo unité</remarks>
    ''' </summary>
    Private Sub UpdatePanelReferenceConversion()
        If CHB_SelectRef.Checked Then
            TBX_Coef.Enabled = True
            CBX_Base_Unit.Enabled = True
            ' After loading, toggling the checkbox rewrites these fields from UOM, which discards
            ' edits and sets Changement.
            TBX_Coef.Text = UOM.Coef
            CBX_Base_Unit.SelectedValue = UOM.Unite
        Else
            TBX_Coef.Enabled = False
            CBX_Base_Unit.Enabled = False
            TBX_Coef.Text = CStr(0)
            CBX_Base_Unit.SelectedValue = 0
        End If
    End Sub
#End Region

End Class
