' Computes the vendor invoice totals, implements the MDI document commands and links invoices with
' their credit notes. Line amounts flow from the grid cells into Facture.Lignes (CalculPrixRemise,
' CalculPrixTotal). They are converted to the currency selected in CBX_CURRENCY and summed into
' the excluding-tax box, which then feeds the including-tax, paid and due boxes; each step parses
' the formatted text of the step before it. A credit note is a second instance of this form, built
' from a parent invoice by setIdFactureParent, and BTN_CreditNote moves between an invoice and its
' credit note. The ChargementEnCours flag stops the site and type handlers from acting while data
' is being displayed.
Imports Microsoft.VisualBasic
Imports System
Imports SPM.Module1
Imports TalvoVia
Imports System.Data.SqlClient
Imports AMS_DBTools.SQLFunctions
Imports SPM_Core
Imports PeldeRex.CellType
Imports PeldeRex
Imports SPM.Constantes
Partial Public Class FRM_VendorInvoice
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument

    'CN

    'convert values when changing currency
    Private Sub CalculMontantTotalHT_CN()
        Dim montantETCdf As Decimal = 0D
        Dim montantET As Decimal

        ' table des résa
        For currentrow As Integer = 0 To FPS_INVOICE_Sheet1.RowCount - 1

            ' Group rows carry no invoice line and are skipped.
            If LigneGroupe(currentrow, FPS_INVOICE_Sheet1) = False Then
                Dim id As Integer = FPS_INVOICE_Sheet1.Cells(currentrow, Me.SAVE_FPS_COL_INVOICE_INDEX).Value

                ' In credit-note mode, only lines ticked for the credit note count toward the
                ' total.
                If Not Facture.Lignes(id).m_SelectionCreditNote And m_flagCN Then
                    Continue For
                End If

                montantET = 0D
                ' A negative quantity marks a credited quantity. The amount is then the discounted
                ' value of what remains less the full original value.
                If Facture.Lignes(id).Qte < 0 Then
                    Dim prixU As Decimal = Facture.Lignes(id).PrixUnitaire
                    ' Remise here is the ratio of the discounted price to the list price, not the
                    ' discount itself; a zero price gives 0 and avoids a division by zero.
                    Dim remise As Decimal = If(prixU = 0D, 0D, Facture.Lignes(id).PrixUnitaireRemise / prixU)

                    Dim qtetotale As Decimal = Facture.Lignes(id).QteTotale
                    Dim qteFacturee As Decimal = Facture.Lignes(id).Qte

                    ' Example: QteTotale 10, Qte -2, ratio 0.9, price 5 gives ((10 - 2) * 0.9 -
                    ' 10) * 5 = -14.
                    montantET = ((qtetotale + qteFacturee) * remise - qtetotale) * prixU
                Else
                    montantET = Facture.Lignes(id).QteTotale * Facture.Lignes(id).PrixUnitaire
                End If
                ' Each line is converted from its own currency into the selected currency at the
                ' exchange-rate date of that line.
                montantETCdf += m_InfosTauxConversion.ConversionDevise(montantET, Facture.Lignes(id).IDDevise, CBX_CURRENCY.SelectedValue, Facture.Lignes(id).m_ExchangeRateDate, True)

            End If
        Next currentrow

        ' table des couts
        For currentrow As Integer = 0 To Me.FPS_COSTS_Sheet1.RowCount - 1
            ' Global cost rows are converted at the invoice date rather than at a per-line date.
            montantETCdf += m_InfosTauxConversion.ConversionDevise(FPS_COSTS_Sheet1.Cells(currentrow, Constantes.FPS_COL_CUSTOMERINVOICE_GLOBALCOSTS_VALUE).Value, FPS_COSTS_Sheet1.Cells(currentrow, Constantes.FPS_COL_CUSTOMERINVOICE_GLOBALCOSTS_CURRENCY).Value, CBX_CURRENCY.SelectedValue, Me.DTP_DATE.Value, True)
        Next currentrow
        ' The formatted text can contain a space, which the other calculations strip before
        ' parsing.
        TBX_TOTALAMOUNT_ET.Text = Format(montantETCdf, "# ##0.0000")
        CalculMontantTotalTTC()
        CalculMontantDuHT()
    End Sub

    Private Sub CalculMontantTotalTTC()

        ' Index 0 of the VAT combo is treated as no rate, so the including-tax total is shown as 0
        ' rather than equal to the excluding-tax total.
        If TBX_TOTALAMOUNT_ET.Text <> "" AndAlso Me.CBX_VAT.SelectedIndex <> 0 Then
            ' The combo text is read as a percentage: 1000 excluding tax at 20 gives 1000 * 1.2 =
            ' 1200.
            TBX_TOTALAMOUNT_IT.Text = Format(CDbl(TBX_TOTALAMOUNT_ET.Text.Replace(" ", "")) * (1 + CDbl(Me.CBX_VAT.Text) / 100), "# ##0.0000")

        Else
            TBX_TOTALAMOUNT_IT.Text = Format(0, "# ##0.0000")
        End If

    End Sub

    Private Sub CalculMontantDuTTC()
        If TBX_DUETOTAL_ET.Text <> "" AndAlso Me.CBX_VAT.SelectedIndex <> 0 Then
            TBX_DUETOTAL_IT.Text = Format(CDbl(TBX_DUETOTAL_ET.Text.Replace(" ", "")) * (1 + CDbl(Me.CBX_VAT.Text) / 100), "# ##0.0000")
        Else
            TBX_DUETOTAL_IT.Text = Format(0, "# ##0.0000")
        End If
    End Sub

    Private Sub CalculMontantPayeHT()
        If TBX_TOTALPAID_IT.Text <> "" AndAlso Me.CBX_VAT.SelectedIndex <> 0 Then
            ' Works backwards from the amount including tax: 120 paid at 20 percent gives 120 /
            ' 1.2 = 100 excluding tax.
            TBX_TOTALPAID_ET.Text = Format(CDbl(TBX_TOTALPAID_IT.Text.Replace(" ", "")) / (1 + CDbl(Me.CBX_VAT.Text) / 100), "# ##0.0000")
        Else
            TBX_TOTALPAID_ET.Text = Format(0, "# ##0.0000")
        End If
        CalculMontantDuHT()
    End Sub

    ''' <summary>
    ''' Sums the payment grid, which holds amounts including tax, then derives the paid amount
    ''' excluding tax and the amount still due.
    ''' </summary>
    Private Sub CalculMontantPayeTTC()
        Dim montantIT As Decimal
        For currentrow As Integer = 0 To Me.FPS_PAYMENT_Sheet1.RowCount - 1
            montantIT += FPS_PAYMENT_Sheet1.Cells(currentrow, FPS_COL_VENDORINVOICE_PAYMENT_VALUE).Value
        Next currentrow
        TBX_TOTALPAID_IT.Text = Format(montantIT, "# ##0.0000")
        CalculMontantPayeHT()
        CalculMontantDuHT()
    End Sub

    Public Property Mode() As Integer
        Get
            Return ModeOuverture
        End Get
        Set(ByVal value As Integer)
            ModeOuverture = value
        End Set
    End Property

    Public WriteOnly Property IDFacture() As Integer
        Set(ByVal value As Integer)
            Facture.IDFacture = value
        End Set
    End Property

    Private Sub RTB_NOTE_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles RTB_NOTE.KeyPress
        ' Typed double-quote characters are discarded, so they cannot be entered into the note
        ' from the keyboard.
        If e.KeyChar = """" Then e.Handled = True
    End Sub


    Public ReadOnly Property CanBeCancel() As Object
        Get
            Return True
        End Get
    End Property

    Public ReadOnly Property CanBePrint() As Object Implements I_MdiDocument.CanBePrint
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property CanBeRefresh() As Object Implements I_MdiDocument.CanBeRefresh
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property MenuEnable() As Object Implements I_MdiDocument.MenuEnable
        Get
            Return True
        End Get
    End Property

    Public Sub PrintDocument() Implements I_MdiDocument.PrintDocument
    End Sub

    Public Sub RefreshDocument() Implements I_MdiDocument.RefreshDocument
    End Sub

    Public Sub SaveDocument() Implements I_MdiDocument.SaveDocument
        ' Asks only when there are pending changes; answering No leaves the invoice unsaved and
        ' the form open.
        If Changement Then
            'on enregistre la facture si necessaire
            If MessageBox.Show(ressource.GetString("Question_Save"), ressource.GetString("Title_Invoice"), Windows.Forms.MessageBoxButtons.YesNo, Windows.Forms.MessageBoxIcon.Question, Windows.Forms.MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                EnregistreInvoice(True)
            End If
        End If
    End Sub

    Public Sub CloseDocument() Implements I_MdiDocument.CloseDocument
        Me.Close()
    End Sub

    Private Sub BTN_CreditNote_Click(ByVal sender As System.Object, ByVal e As EventArgs)
        Dim formCM As New FRM_VendorInvoice(True)
        formCM.MdiParent = MdiParent
        Me.FenetresEnfants.Add(formCM)
        formCM.ModeOuverture = SPM_Core.Module1.ModeOuverture.Modification
        formCM.open()

    End Sub

    Private Sub SetClient(ByVal idTiers As Integer)

        ' The vendor is looked up from Facture.IDTiers, not from the idTiers argument.
        Dim infos As RSVendor.SVendor = webVendor.getInfosDiversFournisseur(Facture.IDTiers)

        If infos.Devises IsNot Nothing AndAlso infos.Devises(0) <> 0 Then
            ' Steps through the items, selecting each one, until SelectedValue equals the vendor's
            ' first currency; if none matches, the last item stays selected.
            For Each item In CBX_CURRENCY.Items

                CBX_CURRENCY.SelectedItem = item

                If CBX_CURRENCY.SelectedValue = infos.Devises(0) Then
                    Exit For
                End If
            Next

        End If

    End Sub

    ''' <summary>
    ''' Turns this form into a credit note for the given invoice. It fetches the parent, copies its
    ''' lines when none are loaded yet, copies the header, and then reserves a document number
    ''' through the site handler. ChargementEnCours is set around AfficheGeneralInfos so that change
    ''' handlers fired during display do nothing; the site handler is then called explicitly.
    ''' </summary>
    Public Sub setIdFactureParent(idFactureParent)

        Facture.m_isCN = True
        Facture.m_idFactureParent = idFactureParent

        Me.m_idFactureParent = idFactureParent
        FactureParent = webVendorInvoice.getGeneralInfos(idFactureParent, "VENDORINVOICE_PN", User.IDUser, False)

        If Facture.Lignes Is Nothing Then

            ' The lines start as a copy of the parent's lines; the loop then resets quantities so
            ' nothing is credited until the user picks lines.
            Facture.Lignes = CopyObject(FactureParent.Lignes)

            For iLigne As Integer = 0 To Facture.Lignes.Length - 1
                Dim ligneCF As CLigneInvoice = Facture.Lignes(iLigne)
                Dim valeurUomCF As Decimal
                ' Finds the conversion factor of the parent line's unit that matches the unit of
                ' the credit-note line.
                For iUOM As Integer = 0 To FactureParent.Lignes(iLigne).UOM.GetUpperBound(0)

                    If FactureParent.Lignes(iLigne).UOM(iUOM).IDUOM = ligneCF.IDUOM Then
                        valeurUomCF = FactureParent.Lignes(iLigne).UOM(iUOM).Valeur
                        Exit For
                    End If
                Next iUOM

                ligneCF.m_SelectionCreditNote = False

                ' The parent quantity is expressed in the line's unit: parent Qte 24 with a factor
                ' of 12 gives QteTotale 2, QteRestante 2 and Qte 0.
                ligneCF.QteTotale = FactureParent.Lignes(iLigne).Qte / valeurUomCF

                ligneCF.QteRestante = ligneCF.QteTotale

                ' Keeps the id of the parent line that each credit-note line comes from.
                ligneCF.m_idlgnfactureorigine = FactureParent.Lignes(iLigne).IDLigne
                ligneCF.Qte = 0
                ligneCF = Nothing
            Next iLigne

        End If

        Facture.IDDevise = FactureParent.IDDevise
        Facture.IDSite = FactureParent.IDSite
        Facture.IDTiers = FactureParent.IDTiers
        Facture.ReferenceTiers = FactureParent.ReferenceTiers
        Facture.Tiers = FactureParent.Tiers
        TBX_USER.Text = User.Prenom & " " & User.Nom

        SetClient(Facture.IDTiers)
        Facture.Numero = ""
        TBX_NUMBER.ReadOnly = False
        ChargementEnCours = True
        'BDD => affichage
        AfficheGeneralInfos()


        Me.Text = "Credit Note  -- " & Facture.Numero & " - " & Facture.Tiers

        ' For a credit note not yet saved, each copied line drops the parent's line id and is
        ' marked as changed.
        If Facture.IDFacture = 0 Then
            'new credit note => all lines are marked as changed
            For currentrow As Integer = 0 To Facture.Lignes.GetUpperBound(0)

                Facture.Lignes(currentrow).IDLigne = 0

                ' EtatsLignes grows by one slot per line, keeping the states already set.
                ReDim Preserve EtatsLignes(currentrow)
                EtatsLignes(currentrow) = Etat.Change
            Next currentrow

        End If

        ' The linked box shows the parent invoice number, labelled as an invoice number.
        TBX_Linked.Text = FactureParent.Numero
        LBL_Linked.Text = GetLocalStr("Invoice_Number")

        LBL_NUMBER.Text = GetLocalStr("CreditNote_Number")
        ChargementEnCours = False
        ' Called with Nothing arguments to reserve a number for the selected site once loading is
        ' over.
        CBX_SITE_SelectedValueChanged(Nothing, Nothing)

    End Sub

    Private Sub updateLink()
        ' A credit note attached to this invoice takes precedence over a parent invoice. When
        ' neither id is set, the title and linked box are left as they are.
        If Facture.m_idCNParent <> 0 Then
            'display CN number
            Me.TBX_Linked.Text = Facture.m_NumeroCN
            Me.LBL_Linked.Text = GetLocalStr("CreditNote_Number")
            Me.Text = "Invoice  -- " & Facture.Numero & " - " & Facture.Tiers

        ElseIf Facture.m_idFactureParent <> 0 Then
            'display invoice number
            Me.TBX_Linked.Text = Facture.m_NumeroFacture
            Me.LBL_Linked.Text = GetLocalStr("Invoice_Number")
            Me.Text = "Credit Note  -- " & Facture.Numero & " - " & Facture.Tiers

        End If
    End Sub

    Private Sub updateIhmForCN()
        Me.DTP_STARTINGDATE.Enabled = False
        ' For credit notes, the starting date is locked and the orders grid becomes read-only.
        FPS_ORDERS.Sheets(0).OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
    End Sub

    Private Sub BTN_CreditNote_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_CreditNote.Click
        ' Pending changes: Yes saves and stops if the save fails, Cancel stops, and No goes on
        ' without saving. The form's DialogResult records the outcome.
        If Changement Then
            DialogResult = Windows.Forms.DialogResult.No
            Dim reponse As DialogResult = MessageBox.Show(ressource.GetString("Question_SaveBeforeClosing"), ressource.GetString("Title_VendorInvoice"), Windows.Forms.MessageBoxButtons.YesNoCancel, Windows.Forms.MessageBoxIcon.Question, Windows.Forms.MessageBoxDefaultButton.Button1)
            'on enregistre le ticket si necessaire
            If reponse = Windows.Forms.DialogResult.Yes Then

                If Not EnregistreInvoice(False) Then
                    DialogResult = Windows.Forms.DialogResult.Abort
                    Exit Sub
                Else
                    DialogResult = Windows.Forms.DialogResult.Yes

                End If

            ElseIf reponse = Windows.Forms.DialogResult.Cancel Then
                DialogResult = Windows.Forms.DialogResult.Abort
                Exit Sub
            End If

        End If

        ' An invoice with no known credit note looks for a facture row whose parent is this
        ' invoice.
        If m_flagCN = False And Facture.m_idCNParent = 0 Then

            Dim ds As DataSet
            ds = webFreeRequest.ExecuteRequest("select idfacture, numdoc from facture where idfactureparent = " & Facture.IDFacture & "")

            If ds.Tables(0).Rows.Count > 0 Then

                Facture.m_idCNParent = ds.Tables(0).Rows(0)("idfacture")
                Me.TBX_Linked.Text = ds.Tables(0).Rows(0)("numdoc")

                ' The found id makes the re-entered handler take the next branch, which opens that
                ' credit note read-only.
                BTN_CreditNote.PerformClick()

            Else
                Dim result As DialogResult = MessageBox.Show(GetLocalStr("CreditNote_Create?"), GetLocalStr("Title_Invoice"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

                If result = DialogResult.Yes Then
                    ' The new credit note is opened in creation mode and then linked to this
                    ' invoice, which fills its lines and number.
                    Dim formCN As New FRM_VendorInvoice(True)
                    formCN.MdiParent = Me.MdiParent
                    formCN.ModeOuverture = SPM_Core.Module1.ModeOuverture.Creation
                    formCN.open()
                    formCN.setIdFactureParent(Facture.IDFacture)
                End If
            End If

        ElseIf m_flagCN = False And Facture.m_idCNParent > 0 Then
            ' An existing credit note opens in consultation mode with the credit-note constructor.
            Dim form As New FRM_VendorInvoice(True)
            form.Mode = SPM_Core.Module1.ModeOuverture.Consultation
            form.IDFacture = Facture.m_idCNParent
            form.MdiParent = Me.MdiParent
            form.open()

        ElseIf m_flagCN = True And Facture.m_idFactureParent > 0 Then
            ' From a credit note, the parent invoice opens in consultation mode with the
            ' parameterless constructor.
            Dim form As New FRM_VendorInvoice()
            form.Mode = SPM_Core.Module1.ModeOuverture.Consultation
            form.IDFacture = Facture.m_idFactureParent
            form.MdiParent = Me.MdiParent
            form.open()
        ElseIf m_flagCN = True And Facture.m_idFactureParent = 0 Then
            'impossible de lire l'invoice parente à cause de suppression ou ... ?
        End If

    End Sub

    Private Sub CBX_SITE_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBX_SITE.SelectedValueChanged
        'reserve le prochain numéro de doc sur le nouveau site
        If Not ChargementEnCours Then
            Try
                If ModeOuverture = SPM_Core.Module1.ModeOuverture.Creation Then

                    'clears the currently reserved number in the client buffer
                    Try
                        ' Releasing the previous reservation may fail, for example when no number
                        ' was reserved; any error is ignored.
                        webDocType.tryToAnnuleResa(Facture.IDFormat, TBX_NUMBER.Text, 0)
                    Catch ex As Exception

                    End Try


                    ' The root and numeric part depend on the site, on whether this is a credit
                    ' note, and on the parent invoice.
                    m_numdoc = webVendorInvoice.getRacineNumdoc(CBX_SITE.SelectedValue, m_flagCN, m_idFactureParent)

                    Dim req1 As String = TBX_NUMBER.Text
                    Dim req2 As Integer = Facture.IDFormat

                    'builds new number from computed base
                    TBX_NUMBER.Text = m_numdoc.racine & m_numdoc.NumericField
                    ' The server decides whether the user may edit the number.
                    TBX_NUMBER.ReadOnly = Not m_numdoc.isEditable

                    ' Takes the site's default format: a vendor-invoice (credit-note) subtype, or an order
                    ' format with no subtype (-1). If no row exists, the exception lands in the
                    ' Catch below.
                    Dim idformat As Integer = webFreeRequest.ExecuteRequest("SELECT FORMAT.IDFORMAT FROM FORMAT LEFT JOIN SOUSTYPEDOC ON FORMAT.IDSOUSTYPEDOC = SOUSTYPEDOC.IDSOUSTYPEDOC LEFT JOIN TYPEDOC ON FORMAT.IDTYPEDOC = TYPEDOC.IDTYPEDOC WHERE IDSITE = " & CInt(CBX_SITE.SelectedValue) & " AND DEFAUT = 1 AND (SOUSTYPEDOC.LIBELLE = '" & If(m_flagCN, "BD_VendorCreditNote", "BD_VendorInvoice") & "' OR (FORMAT.IDSOUSTYPEDOC = -1 AND TYPEDOC.LIBELLE = 'BD_Order'))").Tables(0).Rows(0)("idformat")
                    Facture.IDFormat = idformat

                    ' When the numeric part is empty and editable, the user types the number.
                    ' Otherwise the next number for the format replaces the root and is stored on
                    ' the invoice.
                    If (m_numdoc.NumericField = "" AndAlso m_numdoc.isEditable) = False Then

                        Dim newNumber As String = webDocType.getNextDocNumber(idformat, False)

                        TBX_NUMBER.Text = newNumber

                        Facture.Numero = TBX_NUMBER.Text

                    End If
                End If
            Catch ex As Exception
                ' Any failure in this block shows the format-not-defined message and clears
                ' Changement.
                MessageBox.Show(GetLocalStr("CreditNote_FormatNotDefined"), GetLocalStr("Error"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Changement = False
            End Try

        End If
    End Sub


    Private Sub cbx_typefacture_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbx_typefacture.SelectedValueChanged
        If Not ChargementEnCours Then
            ' The document type is recorded only for user changes, not while loading.
            Facture.idTypeDoc = cbx_typefacture.SelectedValue
        End If
    End Sub

    Public Sub CancelDocument() Implements I_MdiDocument.CancelDocument
    End Sub

    ''' <summary>
    ''' Fields, colour and context menus of the window in its opening mode.
    ''' </summary>
    Private Sub InitModeOuverture()
        ' The window fields and the line grid are both set to the current opening mode.
        AppliqueModeOuverture(Me, ModeOuverture)
        AppliqueModeLignes(FPS_INVOICE_Sheet1, ModeOuverture, eCategories.Category_VendorInvoice)
    End Sub


#Region "Calculs des montants"

    ''' <summary>
    ''' The discounted unit price of the line of a row: its unit price less its discount (the
    ''' discount cell holds a fraction; its sign is ignored).
    ''' </summary>
    Private Sub CalculPrixRemise(ByVal Ligne As Integer, ByVal IndexSheetView As Integer)
        Dim Sheet As FarPoint.Win.Spread.SheetView = FPS_INVOICE.Sheets(IndexSheetView)
        ' Rows with an empty index cell read as -1 and are not tied to an invoice line.
        Dim id As Integer = CInt(ConvertDBNull(Sheet.Cells(Ligne, SAVE_FPS_COL_INVOICE_INDEX).Value, -1))
        If id < 0 Then Exit Sub
        Dim PrixUnitaire As Decimal = CDec(ConvertDBNull(Sheet.Cells(Ligne, SAVE_FPS_COL_INVOICE_UNITPRICE).Value, 0D))
        Dim Remise As Decimal = System.Math.Abs(CDec(ConvertDBNull(Sheet.Cells(Ligne, SAVE_FPS_COL_INVOICE_DISCOUNT).Value, 0D)))
        Facture.Lignes(id).PrixUnitaire = PrixUnitaire
        ' Example: price 100 with a discount cell of 0.15 or -0.15 gives 85.
        Facture.Lignes(id).PrixUnitaireRemise = PrixUnitaire * (1 - Remise)
    End Sub

    ''' <summary>
    ''' The total of a row: quantity times the discounted unit price, plus the costs of the line.
    ''' </summary>
    Private Sub CalculPrixTotal(ByVal Ligne As Integer, ByVal IndexSheetView As Integer)
        Dim Sheet As FarPoint.Win.Spread.SheetView = FPS_INVOICE.Sheets(IndexSheetView)
        Dim Qte As Decimal = CDec(ConvertDBNull(Sheet.Cells(Ligne, SAVE_FPS_COL_INVOICE_QTY).Value, 0D))
        Dim PrixUnitaire As Decimal = CDec(ConvertDBNull(Sheet.Cells(Ligne, SAVE_FPS_COL_INVOICE_UNITPRICE).Value, 0D))
        Dim Remise As Decimal = System.Math.Abs(CDec(ConvertDBNull(Sheet.Cells(Ligne, SAVE_FPS_COL_INVOICE_DISCOUNT).Value, 0D)))
        Dim Frais As Decimal = CDec(ConvertDBNull(Sheet.Cells(Ligne, SAVE_FPS_COL_INVOICE_COSTS).Value, 0D))
        ' Example: quantity 3, price 100, discount 0.1, costs 5 gives 3 * 100 * 0.9 + 5 = 275.
        Sheet.Cells(Ligne, SAVE_FPS_COL_INVOICE_TOTALPRICE).Value = Qte * PrixUnitaire * (1 - Remise) + Frais
    End Sub

    ''' <summary>
    ''' The amount of the invoice excluding tax, in its currency: the totals of its lines, each
    ''' converted at the exchange-rate date of its line, and the global costs, converted at the
    ''' invoice date. The amounts including tax and still due follow.
    ''' </summary>
    Private Sub CalculMontantTotalHT()
        Dim Montant As Decimal = 0D
        For Ligne As Integer = 0 To FPS_INVOICE_Sheet1.RowCount - 1
            ' Group rows and rows without a line index are left out of the sum.
            If LigneGroupe(Ligne, FPS_INVOICE_Sheet1) Then Continue For
            Dim id As Integer = CInt(ConvertDBNull(FPS_INVOICE_Sheet1.Cells(Ligne, SAVE_FPS_COL_INVOICE_INDEX).Value, -1))
            If id < 0 Then Continue For
            Dim Total As Decimal = CDec(ConvertDBNull(FPS_INVOICE_Sheet1.Cells(Ligne, SAVE_FPS_COL_INVOICE_TOTALPRICE).Value, 0D))
            ' Uses the row totals produced by CalculPrixTotal, so per-line costs are included
            ' before conversion.
            Montant += m_InfosTauxConversion.ConversionDevise(Total, Facture.Lignes(id).IDDevise, CBX_CURRENCY.SelectedValue, Facture.Lignes(id).m_ExchangeRateDate, True)
        Next
        For Ligne As Integer = 0 To FPS_COSTS_Sheet1.RowCount - 1
            Montant += m_InfosTauxConversion.ConversionDevise(CDec(ConvertDBNull(FPS_COSTS_Sheet1.Cells(Ligne, Constantes.FPS_COL_VENDORINVOICE_GLOBALCOSTS_VALUE).Value, 0D)), _
                                                              CInt(ConvertDBNull(FPS_COSTS_Sheet1.Cells(Ligne, Constantes.FPS_COL_VENDORINVOICE_GLOBALCOSTS_CURRENCY).Value, 0)), _
                                                              CBX_CURRENCY.SelectedValue, Me.DTP_DATE.Value, True)
        Next
        TBX_TOTALAMOUNT_ET.Text = Format(Montant, "# ##0.0000")
        CalculMontantTotalTTC()
        CalculMontantDuHT()
    End Sub

    ''' <summary>
    ''' What is still due excluding tax: the amount less what is paid; then the same including tax.
    ''' </summary>
    Private Sub CalculMontantDuHT()
        Dim Total As Decimal = 0D, Paye As Decimal = 0D
        ' Spaces from the display format are stripped before parsing, and an empty box counts as
        ' 0. A total of 1000 with 400 paid leaves 600 due.
        If TBX_TOTALAMOUNT_ET.Text <> "" Then Total = CDec(TBX_TOTALAMOUNT_ET.Text.Replace(" ", ""))
        If TBX_TOTALPAID_ET.Text <> "" Then Paye = CDec(TBX_TOTALPAID_ET.Text.Replace(" ", ""))
        TBX_DUETOTAL_ET.Text = Format(Total - Paye, "# ##0.0000")
        CalculMontantDuTTC()
    End Sub

#End Region

End Class
