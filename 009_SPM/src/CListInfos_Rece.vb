Imports TalvoVia.dts_listeRece
Imports TalvoVia

Public Class CListInfos_Rece
    Inherits CListInfos(Of dts_listeRece, TalvoVia.dts_listeRece.TBL_VLIST_RECERow)

    ''' <summary>
    ''' Document number filter shared by Filter, HasFilter and UpdateFilterRow.
    ''' </summary>
    Private m_numdoc As String
    ''' <summary>
    ''' Kept as a field so ctxOpening can switch the delete item without finding it by position.
    ''' </summary>
    Private m_ctxDelete As System.Windows.Forms.ToolStripMenuItem

    Sub New()
        MyBase.New()
    End Sub
    Sub New(ByVal numdoc As String)
        MyBase.New()
        m_numdoc = numdoc
    End Sub

    Public Overrides Property Filter() As String
        Get
            Return m_numdoc
        End Get
        Set(ByVal value As String)
            m_numdoc = value
        End Set
    End Property

    Public Overrides ReadOnly Property HasFilter() As Boolean
        Get
            ' Nothing compares equal to "" in VB, so an unset number counts as no filter.
            Return m_numdoc <> ""
        End Get
    End Property

    Protected Overrides ReadOnly Property Header() As String
        Get
            Return "Title_ReceiptsList"
        End Get
    End Property

    Public Overrides ReadOnly Property IDSpread() As Integer
        Get
            Return 2113
        End Get
    End Property

    Public Overrides Function me_refresh(ByVal datasetFiltre As System.Data.DataSet, ByVal modeLoading As PeldeRex.eModeLoading) As TalvoVia.CListResult
        ' No manual filter clause is added here: the empty string is passed.
        Return SPM_Core.rs_Receipt.getListe(modeLoading, datasetFiltre, "")
    End Function

    Public Overrides Sub UpdateFilterRow()
        Liste.grid.Rows(0).Cells("numdoc").Value = m_numdoc
    End Sub

    Protected Overrides Sub onDoubleClickNormal()
        ctx_Open(Nothing, Nothing)
    End Sub

    Public Function isSelectedRowOK() As Boolean
        If m_liste.SelectedRow Is Nothing Then Return False
        ' Rows with a null IDRECE are turned away before any handler reads the id.
        If DirectCast(m_liste.SelectedRow, dts_listeRece.TBL_VLIST_RECERow).IsIDRECENull Then Return False

        Return True
    End Function

    Protected Overrides Sub onInitContextMenu()
        With m_ctx
            .Items.Add(getContextOpen(AddressOf ctx_Open))
            .Items.Add(getContextNew(AddressOf ctx_New))
            m_ctxDelete = getContextDelete(AddressOf ctx_Delete)
            .Items.Add(m_ctxDelete)
            .Items.Add(getContextDisplayAll())
            .Items.Add(New System.Windows.Forms.ToolStripMenuItem(GetLocalStr("ctx_ReceiptDetails"), Nothing, AddressOf Me.ctx_Details))

            .Items.Add(New System.Windows.Forms.ToolStripSeparator)
            .Items.Add(getContextExel())
            AddHandler .Opening, AddressOf ctxOpening
            ' Multi-selection is switched on so that details and deletion can act on several
            ' receipts at once.
            m_liste.grid.MultiSelect = True
        End With

    End Sub
    ''' <summary>
    ''' Returns the IDRECE of every selected row, in SelectedRows order, with no filtering by type.
    ''' </summary>
    Private Function GetSelectedIDSByDocType() As List(Of Integer)
        Dim res As New List(Of Integer)

        Dim row As dts_listeRece.TBL_VLIST_RECERow
        For Each row In m_liste.SelectedRows
            res.Add(row.IDRECE)
        Next

        Return res
    End Function
    Private Sub ctxOpening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        If Not isSelectedRowOK() Then Exit Sub


        Dim row As dts_listeRece.TBL_VLIST_RECERow = getSelectedRow()

        m_ctxDelete.Enabled = Not row.AUTOGENERATE
        For Each selRow As dts_listeRece.TBL_VLIST_RECERow In m_liste.SelectedRows
            If selRow.AUTOGENERATE Then m_ctxDelete.Enabled = False
        Next

    End Sub

    Private Sub ctx_Details(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not isSelectedRowOK() Then Exit Sub

        Dim idDocs As List(Of Integer) = GetSelectedIDSByDocType()


        ' ?crit les d?tails :
        Dim frm As New Frm_ReceiptDetails
        ' Cancelling the dialog leaves every receipt unchanged.
        If frm.ShowDialog() = DialogResult.OK Then
            Try
                Dim docDouane As String = frm.GetImportDoc
                Dim dateDocDouane As Date = frm.GetDateDocDouane


                ' The same customs document and date are written to every selected receipt,
                ' together with the current user's id.
                webReceipt.ChangeReceiptDetails(idDocs.ToArray, docDouane, dateDocDouane, User.IDUser)


                ' Reloads so the grid shows the new details.
                Me.m_liste.RefreshData()

            Catch ex As Exception
                ' Affiche erreur ?crit les d?tails 
                Dim erFrm As New FRM_Erreur(ressource.GetString("Error_ModifyingReceiptDetails"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_ReceiptsList"), FRM_Erreur.MessageErreurIcone.Error)
                erFrm.ShowDialog()
                erFrm.Dispose()
            End Try
        End If


    End Sub
    Private Sub ctx_Delete(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not isSelectedRowOK() Then Exit Sub

        ' Used only for its NUMDOC in the single-selection question.
        Dim row As dts_listeRece.TBL_VLIST_RECERow = getSelectedRow()
        Dim msg As String

        ' Demande de confirmation
        If m_liste.SelectedRows.Count > 1 Then
            msg = ressource.GetString("Question_DeleteSelectedItems")

        Else
            msg = ressource.GetString("Question_DeleteReceipt") & " " & row.NUMDOC & " ?"
        End If
        ' Button2 makes No the default answer.
        If MessageBox.Show(msg, ressource.GetString("Title_Receipt"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            ' On effectue chaque suppression
            DebutAttente()


            ' Gestion nouveau syst?me 

            Dim idReceipts As New ArrayList
            Dim idReceiptsOld As New List(Of Integer)
            For Each rowF As dts_listeRece.TBL_VLIST_RECERow In m_liste.SelectedRows

                ' Receipts are sorted one by one: those taking the new path go into idReceipts,
                ' the others into idReceiptsOld.
                Dim ret1 As Boolean = SPM_Core.rs_Receipt.useNewDelete(rowF.IDRECE)

                If ret1 Then
                    idReceipts.Add(rowF.IDRECE)
                Else
                    idReceiptsOld.Add(rowF.IDRECE)
                End If

            Next


            Dim ret As Integer
            Try


                ' Suppression des factures avec les ancienne m?thodes (suppression de tout systematiquement)
                ret = webReceipt.del(idReceiptsOld.ToArray())

                ' new  suppresion (avec historique)
                Dim processList As List(Of CProcess) = SPM_Core.rs_Receipt.getElementsToDelete(idReceipts)

                'Supression des forms / commandes  ....
                Dim cpt As Integer = 0
                ' Process number cpt is paired with idReceipts(cpt), which assumes
                ' getElementsToDelete returns one process per id in the same order; cpt also
                ' advances when a dialog is cancelled, so only that receipt is skipped.
                For Each process As CProcess In processList
                    Dim frm As New FRM_ElementsToDelete2(process)

                    ' The wait cursor ends before each modal dialog and restarts only once the
                    ' user confirms.
                    Call FinAttente()
                    If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        Call DebutAttente()
                        SPM_Core.rs_Receipt.DeleteDocument(idReceipts(cpt))
                        ' After the document is deleted, the same process object is refreshed.
                        FRM_ElementsToDelete2.refreshProcess(process)
                    End If
                    frm.Dispose()
                    cpt += 1

                Next

                ' The result of the old-style delete is shown only after the new-style loop has
                ' run.
                If ret < 0 Then
                    Dim frm As New FRM_InfoErreur(ressource.GetString("Title_Receipt"), ressource.GetString("Error_ReceiptUsedBy"), ret, FRM_InfoErreur.MessageErreurIcone.Warning, TalvoVia.Mode.DELETE_RECEIPT)
                    frm.ShowDialog()

                    frm.Dispose()
                End If
            Catch ex As System.Web.Services.Protocols.SoapException
                Dim frm As New FRM_Erreur(ressource.GetString("Error_DeletingReceipt"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Receipt"), FRM_Erreur.MessageErreurIcone.Error)
                frm.ShowDialog()

            End Try
            FinAttente()
            ' The grid is reloaded even after a SOAP fault, so it shows whatever was actually
            ' removed.
            Call m_liste.RefreshData()
        End If
    End Sub

    Private Sub ctx_Open(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not isSelectedRowOK() Then Exit Sub


        ' Opening goes through the MDI parent in DETAILS mode instead of building a form here.
        m_MDI.openDoc(TalvoVia.TypeDocument.RECEIPT, getSelectedRow().IDRECE, SPM_Core.ModeOuverture.DETAILS)

    End Sub

    Private Sub ctx_New(ByVal sender As Object, ByVal e As System.EventArgs)
        m_MDI.CreateNewDocument(TalvoVia.TypeDocument.RECEIPT)
    End Sub

    Public Overrides Function getNewStatutManager() As PeldeRex.IStatutManager
        ' Receipts get no status manager; callers receive Nothing.
        Return Nothing
    End Function
End Class
