' An MDI child form edits a packing list, which groups the shipments of one customer and site into
' numbered packages with net weights. The constructor that takes a shipment ID loads an existing
' list through rs_Delivery. The parameterless constructor starts an empty list, and its customer
' and site must be picked before shipments can be added. Each load rebinds the header to
' Bind_Packing and the lines to the grid binder, rebuilds the shipment list that open() checks for
' duplicates, and recomputes the net total. Saving sends only the pending changes, and printing
' assembles a separate print dataset from the header, the sorted lines, the site block, the
' customer and the delivery address.
Imports TalvoVia.dts_packingList
Imports PeldeRex
Imports TalvoVia
Imports SPM_Core

Public Class frm_packingList
    Implements I_MdiDocument

    ''' <summary>
    ''' Grid binder, created on the first load and reused by every reload; its descriptor is updated
    ''' when the form closes.
    ''' </summary>
    Private m_gb As CGridBinder
    Private m_selManager As CDatagridviewSelectionManager
    ''' <summary>
    ''' Current packing list document; each load from the server replaces it with a new instance.
    ''' </summary>
    Private m_doc As CPackingList
    ''' <summary>
    ''' A shipment attached to the list; zero means the list has no server record yet, and many
    ''' branches below test for that.
    ''' </summary>
    Private m_idExp As Integer
    ''' <summary>
    ''' Distinct shipments on the list, rebuilt by updateDNList and searched by containsIDExp.
    ''' </summary>
    Private m_dtsDN As Dataset_Simple
    ''' <summary>
    ''' True from construction until the Load handler ends, so cbx_site changes raised while the
    ''' combo is being filled do not overwrite IDSITE.
    ''' </summary>
    Private m_chargement As Boolean


    ''' <summary>
    ''' Création d'un BL on doit avoir on ID d'expédition
    ''' </summary>
    Public Sub New(ByVal idExp As Integer)
        m_chargement = True

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        m_idExp = idExp
        ' m_doc is still Nothing here, so loadDocument fetches the packing list that contains this
        ' shipment.
        initForm()
    End Sub

    ''' <summary>
    ''' Ceci est un BL "Archivé"
    ''' </summary>
    Public Sub New()
        m_chargement = True

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Create PackingList
        m_doc = New CPackingList
        ' The new document has a null ID, so loadDocument keeps it as it is instead of fetching
        ' anything.
        initForm()

    End Sub

    Private Sub setTitle()
        Dim title As String = "Packing list"
        ' The number and customer are added only once the list has a server ID.
        If Not m_doc.PackingList.IsIDNull Then
            title &= " " & tbx_numdoc.Text & " - " & tbt_customer.Text
        End If

        Me.Text = title
    End Sub

#Region " Fonctions d'initialization du Form "

    Private Sub initComponent()
        ' Customer and site can be chosen only while no shipment is attached, because ctx_add
        ' filters candidate shipments by them; the gross weight and weight unit are enabled only
        ' once a shipment exists.
        Dim newDoc As Boolean = (m_idExp = 0)
        InhibeRecursifChamps(Tab_General, Not newDoc)
        tbx_totalGrossWeight.Enabled = Not newDoc
        cbx_unitePoids.Enabled = Not newDoc
        tbt_customer.Enabled = newDoc
        cbx_site.Enabled = newDoc
        UsR_DeliveryAddress1.btn_Outlet.Enabled = False
        tbx_numdoc.ReadOnly = True
    End Sub

    ''' <summary>
    ''' Ouvre un Doc. en verifiant que ce dernier n'est pas déjà ouvert
    ''' </summary>
    Public Function open() As Boolean
        Dim objForm As Form
        Dim doc As frm_packingList
        ' If another packing list window already lists m_idExp among its shipments, this form is
        ' disposed, that window is activated and restored if minimized, and the function returns
        ' False; otherwise this form is shown and True is returned.
        For Each objForm In Me.MdiParent.MdiChildren
            If TypeOf objForm Is frm_packingList And Not objForm Is Me Then
                doc = objForm
                If doc.containsIDExp(m_idExp) Then
                    objForm = Nothing
                    Me.Dispose()
                    doc.Activate()
                    If doc.WindowState = FormWindowState.Minimized Then
                        doc.WindowState = FormWindowState.Normal
                    End If
                    Exit Function
                End If
            End If
        Next
        objForm = Nothing
        Me.Show()
        Open = True
    End Function

    Private Function containsIDExp(ByVal idexp As Integer) As Boolean
        Dim rows() As System.Data.DataRow
        ' Filters on the shipment ID column, so for a shipment 42 the filter reads "ID = 42".
        rows = Me.m_dtsDN.DataTable1.Select("ID = " & idexp)
        Return rows.Count > 0
    End Function

    ''' <summary>
    ''' Initialize the current docuement
    ''' </summary>
    Private Sub initForm()
        ' Init Composants
        initDTP()
        ' Init Binding
        initBinding()
        ' Init selection Manage
        m_selManager = New CDatagridviewSelectionManager(grid)
        ' Load Document
        loadDocument()
        ' Load site list 
        cbx_site.DataSource = rs_Site.getListeCombo(True).Tables(0)
        cbx_site.DisplayMember = "SITE"
        cbx_site.ValueMember = "IDSITE"
        ' Registers idTiersChange as the callback for customer changes; an existing list then
        ' shows its stored customer.
        tbt_customer.initControl(AddressOf idTiersChange, False, Nothing)
        If Not m_doc.PackingList.IsIDCLIENTNull Then tbt_customer.initIdTiers(m_doc.PackingList.IDCLIENT)
        ' Accepts what loading and control setup wrote, so the document starts out unmodified.
        m_doc.acceptChanges()
    End Sub

    ''' <summary>
    ''' Evènement de changement du tiers (Acheteur)
    ''' </summary>
    Private Sub idTiersChange(ByVal idTiers As Integer)
        ' The customer is written back only for a new list; an existing list keeps the customer
        ' from its loaded header.
        If m_idExp = 0 Then
            m_doc.PackingList.IDCLIENT = idTiers
        End If
    End Sub

    ''' <summary>
    ''' Initialise les Bindings 
    ''' </summary>
    Private Sub initBinding()
        Bind_poids.DataSource = DonneesStandard
        cbx_print.DisplayMember = "LIBELLE"
        cbx_print.ValueMember = "ID"
        cbx_print.DataSource = DonneesStandard.getPKG_PrintModelList.Tables(0)
    End Sub

    Private Sub initDTP()
        Me.dtp_packing.CustomFormat = DateTimeCell.UserDefinedFormat
    End Sub

    ''' <summary>
    ''' Charger le Document
    ''' </summary>
    Private Sub loadDocument()
        Dim c As System.Drawing.Color
        Dim col As DataGridViewColumn

        DebutAttente()
        ' Cree le Binder
        If m_gb Is Nothing Then
            m_gb = New CGridBinderSPM(frmIds.PKG, grid)
        End If

        ' Three cases: no document yet, so fetch by shipment; a document with a null ID, an
        ' unsaved new list kept as is; otherwise reload by packing list ID, which picks up
        ' shipments added or removed on the server.
        If m_doc Is Nothing Then
            ' DN ID is set
            m_doc = rs_Delivery.getPackingListFromIDExp(m_idExp)
        ElseIf m_doc.PackingList.IsIDNull Then

        Else
            ' Charge le document
            m_doc = rs_Delivery.getPackingListFromID(m_doc.PackingList.ID)
        End If

        Bind_Packing.DataSource = m_doc.PackingListDTS

        m_gb.setDataSource(m_doc.Lines)
        ' Mise à jour de la liste des exps affectées au package
        updateDNList()
        ' Calcul du poids total
        calcPoidsTot()
        ' The total is recomputed whenever the line table reports a weight change.
        AddHandler m_doc.Lines.TBL_VLGNEXPCLIENT_PKG.TotalPoidsChanged, AddressOf calcPoidsTot

        ' Cache tout 
        grid.ReadOnly = False
        ' Every column is locked and greyed like the row headers; only package number, unit net
        ' weight and total net weight are then made editable and white.
        For Each col In grid.Columns
            col.ReadOnly = True
            col.DefaultCellStyle.BackColor = grid.RowHeadersDefaultCellStyle.BackColor
        Next
        grid.Columns(m_doc.Lines.TBL_VLGNEXPCLIENT_PKG.NUMEROPACKAGEColumn.ColumnName).ReadOnly = False
        grid.Columns(m_doc.Lines.TBL_VLGNEXPCLIENT_PKG.POIDSNETColumn.ColumnName).ReadOnly = False
        grid.Columns(m_doc.Lines.TBL_VLGNEXPCLIENT_PKG.POIDSNETTOTALColumn.ColumnName).ReadOnly = False
        c = Color.White
        grid.Columns(m_doc.Lines.TBL_VLGNEXPCLIENT_PKG.NUMEROPACKAGEColumn.ColumnName).DefaultCellStyle.BackColor = c
        grid.Columns(m_doc.Lines.TBL_VLGNEXPCLIENT_PKG.POIDSNETColumn.ColumnName).DefaultCellStyle.BackColor = c
        grid.Columns(m_doc.Lines.TBL_VLGNEXPCLIENT_PKG.POIDSNETTOTALColumn.ColumnName).DefaultCellStyle.BackColor = c

        setTitle()
        initComponent()
        setAddress()

        FinAttente(False)

    End Sub

#End Region

#Region " Fonctions Interface "

    Private Sub frm_packingList_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The grid layout descriptor is stored even when nothing else has changed.
        If Not m_gb Is Nothing Then
            m_gb.updateDescriptor()
        End If

        If Not IsModified() Then
            Exit Sub
        End If

        Dim reponse As DialogResult = MessageBox.Show(ressource.GetString("Question_SaveBeforeClosing"), _
                                                      Me.Text, _
                                                      MessageBoxButtons.YesNoCancel, _
                                                      MessageBoxIcon.Question, _
                                                      MessageBoxDefaultButton.Button1)

        ' A new list cannot be saved on its own, because its server record is created only when
        ' shipments are added, so closing is cancelled with a message.
        If reponse = Windows.Forms.DialogResult.Yes Then
            ' Save Label Si Nécessaire
            If m_idExp = 0 Then
                MessageBox.Show(GetLocalStr("PKG_noExpSelected"), _
                                Me.Text, _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Information, _
                                MessageBoxDefaultButton.Button1)
                e.Cancel = True
            Else
                save()
            End If


        ElseIf reponse = Windows.Forms.DialogResult.Cancel Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Sauvegader le document
    ''' </summary>
    Private Sub save()
        ' Sends only the changed rows, then accepts them so IsModified returns False until the
        ' next edit.
        If Not IsModified() Then
            Exit Sub
        End If
        DebutAttente()
        rs_Delivery.savePackingList(m_doc.getChanges(), User.IDUser)
        m_doc.acceptChanges()
        FinAttente(False)
    End Sub

    Private Function IsModified() As Boolean
        ' Validate and EndEdit push any edit still held in a control or binding source into the
        ' rows, so m_doc.IsModified sees it.
        Me.Validate()
        Bind_Packing.EndEdit()
        Bind_poids.EndEdit()
        Return m_doc.IsModified
    End Function

#End Region

#Region " Implementation I_MdiDocument "

    ReadOnly Property CanBeCancel() As Object
        Get
            Return False
        End Get
    End Property

    ReadOnly Property CanBePrint() As Object Implements I_MdiDocument.CanBePrint
        Get
            Return True
        End Get
    End Property

    ReadOnly Property CanBeRefresh() As Object Implements I_MdiDocument.CanBeRefresh
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' The menu can still call this, but it does nothing.
    ''' </summary>
    Public Sub CancelDocument() Implements I_MdiDocument.CancelDocument
        ' CancelDocument not allowed !
        Exit Sub
    End Sub

    Public Sub CloseDocument() Implements I_MdiDocument.CloseDocument
        Close()
    End Sub

    ReadOnly Property MenuEnable() As Object Implements I_MdiDocument.MenuEnable
        Get
            Return True
        End Get
    End Property

    Public Sub PrintDocument() Implements I_MdiDocument.PrintDocument
        print()
    End Sub

    Public Sub RefreshDocument() Implements I_MdiDocument.RefreshDocument
        Dim reponse As DialogResult
        Dim docIsModified As Boolean
        ' Sauvegarde si modifié
        docIsModified = IsModified()
        ' Yes saves before reloading, No reloads and drops the pending edits, and Cancel leaves
        ' everything as it is.
        If docIsModified Then
            reponse = MessageBox.Show(ressource.GetString("Question_Save"), Me.Text, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If reponse = Windows.Forms.DialogResult.Yes Then
                save()
            ElseIf reponse = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
        End If

        loadDocument()
    End Sub

    Public Sub SaveDocument() Implements I_MdiDocument.SaveDocument
        'Save DOcument
        If IsModified() Then
            If m_idExp = 0 Then
                MessageBox.Show(GetLocalStr("PKG_noExpSelected"), _
                                Me.Text, _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Information, _
                                MessageBoxDefaultButton.Button1)
            Else
                If MessageBox.Show(ressource.GetString("Question_Save"), _
                                   Me.Text, _
                                   System.Windows.Forms.MessageBoxButtons.YesNo, _
                                   MessageBoxIcon.Question, _
                                   MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                    save()
                End If
            End If
        End If
    End Sub

#End Region

#Region " Fonctions Document "

    ''' <summary>
    ''' Sums POIDSNETTOTAL and skips null lines; for example 12.5, null and 3.25 give 15.75, shown
    ''' as "15.75" with N2 in the current culture. getDTSPrint reads this text back.
    ''' </summary>
    Private Sub calcPoidsTot()
        Dim poidsTot As Decimal = 0
        For Each row As dts_lgnPackingList.TBL_VLGNEXPCLIENT_PKGRow In m_doc.Lines.TBL_VLGNEXPCLIENT_PKG.Rows
            If row.IsPOIDSNETTOTALNull Then
                ' do nothing
            Else
                poidsTot += row.POIDSNETTOTAL
            End If
        Next
        tbx_totalNetWeight.Text = poidsTot.ToString("N2")
    End Sub
#End Region

#Region " Evènement du Documents "

    Private Sub ctx_remove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctx_remove.Click
        Dim r As dts_lgnPackingList.TBL_VLGNEXPCLIENT_PKGRow
        Dim reponse As Boolean
        If m_doc.Lines Is Nothing Then
            Exit Sub
        End If
        If m_gb.Bind.Current Is Nothing Then
            Exit Sub
        End If
        ' Save document If ..
        SaveDocument()
        DebutAttente()
        r = CType(CType(m_gb.Bind.Current, DataRowView).Row, dts_lgnPackingList.TBL_VLGNEXPCLIENT_PKGRow)
        reponse = rs_Delivery.removeExpFromPacking(r.IDEXP, m_doc.PackingList.ID)

        ' A False return resets the form to an empty new list: no shipment, no customer, no
        ' address and no site.
        If Not reponse Then
            m_idExp = 0
            m_doc = New CPackingList
            UsR_DeliveryAddress1.setByTiers(0)
            tbt_customer.Text = ""
            m_doc.PackingList.SetIDSITENull()
        End If

        ' After a reset the ID is null, so loadDocument keeps the blank document instead of
        ' fetching one.
        loadDocument()
        If Not reponse Then
            ' Accepts the reset values so that the blank list does not count as modified.
            m_doc.acceptChanges()
        End If
        FinAttente(False)

    End Sub

    ''' <summary>
    ''' Met à Jour la liste des DN affectées au Package
    ''' </summary>
    Private Sub updateDNList()
        Dim dtsDN As New Dataset_Simple
        Dim i As Integer
        ' Distinct (IDEXP, DN_NUMDOC) pairs, so a shipment spread over several lines appears only
        ' once.
        Dim lstDN = (From x As dts_lgnPackingList.TBL_VLGNEXPCLIENT_PKGRow In m_doc.Lines.TBL_VLGNEXPCLIENT_PKG Select x.IDEXP, x.DN_NUMDOC).Distinct
        For i = 0 To lstDN.ToList.Count - 1
            dtsDN.DataTable1.AddDataTable1Row(lstDN(i).IDEXP, lstDN(i).DN_NUMDOC)
        Next
        m_dtsDN = dtsDN
    End Sub


    ''' <summary>
    ''' Ajoute des DN au Packing List
    ''' </summary>
    Private Sub ctx_add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctx_add.Click
        ' Candidates are filtered by customer and site, which is why ctx_Opening disables the menu
        ' until both are set.
        Dim listInfos As New CListInfos_Delivery(CListInfos_Delivery.eTypeListeDN.MatchingPKGList, m_doc.PackingList.IDCLIENT, m_doc.PackingList.IDSITE)
        Dim newlist As New FRM_NewList(listInfos)
        Dim lstIdDN As List(Of Integer)
        Dim idLabel As Integer
        newlist.ModeListe = True

        ' Verification As to save the document
        If m_idExp > 0 Then
            If IsModified() Then
                If MessageBox.Show(GetLocalStr("Question_SaveChanges"), _
                                   Me.Text, _
                                   MessageBoxButtons.YesNo, _
                                   MessageBoxIcon.Information, _
                                   MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If
            save()
        End If

        If newlist.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            DebutAttente()
            lstIdDN = New List(Of Integer)
            For Each row As dts_listeDelivery.TBL_VLIST_DELIVERYRow In newlist.SelectedRows
                lstIdDN.Add(row.IDEXP)
            Next
            ' For a new list, the server record is created from the first selected shipment and
            ' all selected shipments are attached. Setting m_idExp and the ID then makes initForm
            ' reload the list by its ID.
            If m_idExp = 0 Then ' C'est un nouveau Label
                ' Creation du BL
                idLabel = rs_Delivery.creerPackingList(lstIdDN(0), User.IDUser)
                rs_Delivery.addExpToPacking(lstIdDN, idLabel)
                m_idExp = lstIdDN(0)
                m_doc.PackingList.ID = idLabel
                FinAttente(False)
                initForm()
            Else
                Dim resp As Boolean
                ' A False return is reported as an address mismatch after the reload.
                resp = rs_Delivery.addExpToPacking(lstIdDN, m_doc.PackingList.ID)
                FinAttente(False)
                loadDocument()
                ' Mauvaise adresse ?
                If Not resp Then
                    MessageBox.Show(GetLocalStr("PKG_NotMatchingAdress"), _
                                Me.Text, _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Information, _
                                MessageBoxDefaultButton.Button1)
                End If

            End If

        End If
    End Sub

    ''' <summary>
    ''' Ouvre le Document de type DN Associé à l'expédition
    ''' </summary>
    Private Sub ctx_open_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctx_open.Click
        Dim r As dts_lgnPackingList.TBL_VLGNEXPCLIENT_PKGRow
        If m_doc.Lines Is Nothing Then
            Exit Sub
        End If
        If m_gb.Bind.Current Is Nothing Then
            Exit Sub
        End If

        r = CType(CType(m_gb.Bind.Current, DataRowView).Row, dts_lgnPackingList.TBL_VLGNEXPCLIENT_PKGRow)
        Dim newDoc As New frm_DELIVERY
        newDoc.Id = r.IDEXP
        ' The delivery document opens in the same MDI parent; its own open() decides whether to
        ' show it.
        newDoc.MdiParent = m_MDI
        If newDoc.open() Then
            newDoc.Show()
        End If
    End Sub
#End Region

#Region " Fonction de Print et de PrintPreview "

    Private Sub print()
        ' Verifie que le modèle de print est bien défini
        Bind_Packing.EndEdit()
        ' Let's print me baby ?
        If Not m_doc.PackingList.IsNOMPRINTNull AndAlso m_doc.PackingList.NOMPRINT <> "" Then
            ' Edit
            frm_print.showReport(getDTSPrint(), m_doc.PackingList.NOMPRINT, "", Nothing)
        Else
            MessageBox.Show(GetLocalStr("PKG_ChooseReport"), _
                                Me.Text, _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Information, _
                                MessageBoxDefaultButton.Button1)
        End If

    End Sub

    Private Sub ctx_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctx.Opening
        ' Adding, removing and opening shipments all need both a customer and a site, so the whole
        ' context menu is disabled without them.
        If m_doc.PackingList.IsIDCLIENTNull OrElse m_doc.PackingList.IsIDSITENull Then
            ctx.Enabled = False
        Else
            ctx.Enabled = True
        End If
    End Sub

#End Region

#Region " COntrole changement ComboBox document "
    Private Sub cbx_site_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbx_site.SelectedValueChanged
        ' During loading, and for lists that already have shipments, the site selection is not
        ' written to the document.
        If m_chargement Then
            Exit Sub
        End If
        If m_idExp = 0 Then
            m_doc.PackingList.IDSITE = CInt(cbx_site.SelectedValue)
        End If
    End Sub
#End Region

    Private Sub frm_packingList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        setTitle()
        setAddress()
        ' From here on, site changes made by the user update the document.
        m_chargement = False
    End Sub

#Region " Adresse "
    Private Sub setAddress()
        ' The address is loaded only once a shipment is attached; a new list has no delivery
        ' address yet.
        If m_idExp <> 0 Then ' Patch
            UsR_DeliveryAddress1.Type = FRM_DocListe.ETypeNewList.PKG
            UsR_DeliveryAddress1.setByCommande(m_doc.PackingList.ID, m_doc.PackingList.IDCLIENT)
            UsR_DeliveryAddress1.btn_Outlet.Enabled = False
        End If
    End Sub
#End Region

#Region " DTS Print "
    Private Function getDTSPrint() As dts_packingList_Print
        ' Recuperation des package liés à l'exp et Assemblage du dts final 
        Dim doc As CPackingList
        Dim dtsFinal As dts_packingList_Print
        Dim dtsLgnTmp As dts_lgnPackingList
        Dim Units As Third.CCustomer
        Dim Row As dts_packingList_Print.TBL_PACKINGLISTRow
        Dim rowTmp As dts_lgnPackingList.TBL_VLGNEXPCLIENT_PKGRow
        Dim query As List(Of dts_lgnPackingList.TBL_VLGNEXPCLIENT_PKGRow)

        doc = m_doc
        ' Preparation DTR Final
        dtsFinal = New dts_packingList_Print
        ' Merge DTR Cartouche
        dtsFinal.TBL_VCOORD_OUTLET_FOR_PRINT.Merge(CPrinter.getTblCartouche(doc.PackingList.IDSITE))
        dtsLgnTmp = New dts_lgnPackingList
        ' Merge DTR LGN
        Select Case cbx_print.Text
            Case "Model C"
                query = (From line In doc.Lines.TBL_VLGNEXPCLIENT_PKG Order By line.NUMEROPACKAGE Ascending, line.PkgItem Ascending Select line).ToList
            Case "Model D"
                query = (From line In doc.Lines.TBL_VLGNEXPCLIENT_PKG Order By line.NUMEROPACKAGE Ascending, line.PkgItem Ascending Select line).ToList
            Case Else
                query = (From line In doc.Lines.TBL_VLGNEXPCLIENT_PKG Order By line.NUMEROPACKAGE Ascending, line.REFCLIENT Ascending, line.Item Ascending Select line).ToList
        End Select

        ' ImportRow copies the rows in sorted order into a scratch dataset, which is then merged
        ' into the print dataset.
        For Each rowTmp In query
            dtsLgnTmp.TBL_VLGNEXPCLIENT_PKG.ImportRow(rowTmp)
        Next
        dtsFinal.TBL_VLGNEXPCLIENT_PKG.Merge(dtsLgnTmp.TBL_VLGNEXPCLIENT_PKG)
        ' Merge DTR Entete
        dtsFinal.TBL_PACKINGLIST.Merge(doc.PackingListDTS.TBL_PACKINGLIST)
        ' The header table is expected to hold exactly one row, the list being printed.
        Row = CType(dtsFinal.TBL_PACKINGLIST.Rows(0), dts_packingList_Print.TBL_PACKINGLISTRow)
        ' Ajoute le Code et le nom du de l'acheteur 
        Units = rs_Customer.getGeneralInfos(m_doc.PackingList.IDCLIENT)
        Row.CLIENTCODE = Units.Code
        Row.CLIENTNAME = Units.Nom
        ' Add UNITEPOIDS
        Row.UNITEPOIDS = cbx_unitePoids.Text
        ' Add Total 
        Row.TOTALNETWEIGHT = CDec(CDec(tbx_totalNetWeight.Text).ToString("0.00"))
        If Not Row.IsTOTALGROSSWEIGHTNull Then
            Row.TOTALGROSSWEIGHT = CDec(Row.TOTALGROSSWEIGHT.ToString("0.00"))
        Else
            ' A missing gross weight is printed as 0.
            Row.TOTALGROSSWEIGHT = CDec(CDec(0).ToString("0.00"))
        End If

        ' Merge LabelInfoDTS
        dtsFinal.TBL_InfoLivraison.Merge(doc.AddressDelivery.TBL_InfoLivraison)
        Return dtsFinal
    End Function
#End Region

End Class
