' Shows a customer's purchase orders in a read-only FarPoint spread, as header rows each followed
' by its detail lines, filtered by dates, part number, serial number, requisition, PO and status
' check boxes. Choosing a customer through the search helper calls onTiersChange, which loads that
' customer's column-visibility choices and forces the grid obsolete. The execute button snapshots
' the filters into m_lastFiltre, then fetches and translates a DataSet, keeps it as m_lastRequest
' and binds it. Later filter edits go through setSpreadObsolete: when the new filter can only
' narrow the last one, appliqueFiltreLocal re-filters m_lastRequest in memory; otherwise the rows
' are tinted and a button offers to rerun the request. Column choices are saved per customer on
' request or when closing, and a context menu opens the requisition, PO, part or invoice behind a
' row.
Imports TalvoVia
Imports TalvoVia.RSRequisition
Imports SPM_Core.CacheTools.Tiers
Imports FarPoint.Win.Spread
Public Class FRM_POStatus
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument


#Region " Champs "
    ''' <summary>
    ''' Champs utilisé pour ordonner les headers du fpSpread
    ''' </summary>
    ''' <remarks></remarks>
    Private Class ColHeader
        Public m_Libelle As String
        Public m_NbCol As Integer

        Public Sub New(ByVal Libelle As String, ByVal NbCol As Integer)
            Me.m_Libelle = Libelle
            Me.m_NbCol = NbCol
        End Sub
    End Class

    ''' <summary>
    ''' Sheet column indexes, which are also the slots of the 30-entry descriptor array built in
    ''' MiseEnFormeSpread. TraiteSpread, getNumdoc and the visibility code address cells through
    ''' them, so each must stay unique and within 0 to 29.
    ''' </summary>
    Private col_PONumber As Integer = 0
    Private col_PODateReceived As Integer = 1
    Private col_PartNumber As Integer = 2
    Private col_separator As Integer = 3
    Private col_AltPN As Integer = 4
    Private col_Description As Integer = 5
    Private col_POStatus As Integer = 6
    Private col_UOM As Integer = 7
    Private col_QtyOrdered As Integer = 8
    Private col_BckOrdered As Integer = 9
    Private col_QtyDelivered As Integer = 10
    Private col_Details As Integer = 11
    Private col_Deadline As Integer = 12
    Private col_Item As Integer = 13
    Private col_Condition As Integer = 14
    Private col_SerialNumber As Integer = 15
    Private col_Currency As Integer = 16
    Private col_UnitPrice As Integer = 17
    Private col_ExtendedSellPrice As Integer = 18
    Private col_DNNumdoc As Integer = 19
    Private col_Invoice As Integer = 20
    Private col_paiementRcvd As Integer = 21
    Private col_HazMat As Integer = 22
    Private col_Dropship As Integer = 23
    Private col_FinalDestination As Integer = 24
    Private col_Requisition As Integer = 25
    Private col_AeroPO As Integer = 26
    Private col_SupplierCode As Integer = 27
    Private col_ManufacturerCode As Integer = 28
    Private col_UnitCanBeSplit As Integer = 29

    'visibility test
    Private col_Item_Visible As Boolean = True
    ''' <summary>
    ''' Initial visibility of the optional columns as MiseEnFormeSpread builds them; once a customer
    ''' is loaded, updateColsVisibility replaces it with that customer's saved choices.
    ''' </summary>
    Private col_Condition_Visible As Boolean = True
    Private col_SerialNumber_Visible As Boolean = True
    Private col_Currency_Visible As Boolean = True
    Private col_UnitPrice_Visible As Boolean = True
    Private col_ExtendedSellPrice_Visible As Boolean = True
    Private col_Invoice_Visible As Boolean = True
    Private col_paiementRcvd_Visible As Boolean = True
    Private col_HazMat_Visible As Boolean = True
    Private col_Dropship_Visible As Boolean = True
    Private col_FinalDestination_Visible As Boolean = True
    Private col_Requisition_Visible As Boolean = True
    Private col_AeroPO_Visible As Boolean = True
    Private col_SupplierCode_Visible As Boolean = True
    Private col_ManufacturerCode_Visible As Boolean = True
    Private col_DNNumdoc_Visible As Boolean = True

    ''' <summary>
    ''' While set, afficheSpread binds nothing and setChangement ignores edits. updateColsVisibility
    ''' and setClient clear it, so the grid can only show data once a customer has been loaded.
    ''' </summary>
    Private m_chargementEnCours As Boolean = True
    ''' <summary>
    ''' Set by column-list edits; SaveDocument and the Closing handler ask to save only while it is
    ''' true.
    ''' </summary>
    Private m_changement As Boolean = False
    ''' <summary>
    ''' Starts at the enum's default value. Unless it equals Creation, initModeOuverture replaces it
    ''' with Modif or Consult from the Category_POStatus right.
    ''' </summary>
    Private m_modeOuverture As SPM_Core.Module1.ModeOuverture
    ''' <summary>
    ''' Current filter, rebuilt from the controls by updateOptions before every comparison or
    ''' request.
    ''' </summary>
    Private m_options As SPOStatusOptions = New SPOStatusOptions
    ''' <summary>
    ''' Copy of m_options taken when the last request ran. It is Nothing until then, which makes
    ''' every filter change count as obsolete.
    ''' </summary>
    Private m_lastFiltre As SPOStatusOptions = Nothing
    ''' <summary>
    ''' Per-customer column-visibility choices, loaded by loadClient; while it is Nothing,
    ''' saveClient does nothing.
    ''' </summary>
    Private m_colonnes As CPOStatusColonnes

    ''' <summary>
    ''' What the grid is bound to: either the full translated result of the last request or a
    ''' locally filtered copy of it.
    ''' </summary>
    Private m_datasource As DataSet
    ''' <summary>
    ''' Full translated result of the last request. appliqueFiltreLocal always starts from a copy of
    ''' it, so narrowing and then loosening within the same limits needs no new request.
    ''' </summary>
    Private m_lastRequest As DataSet
    ''' <summary>
    ''' Raised when the grid stops matching the filters, lowered after each request.
    ''' </summary>
    Private m_isObsolete As Boolean = False

    Private m_traducNeeded As Boolean = False

    Private m_interferChar As String 'liste des caracteres interferents
    Private m_OldCustomerCode, m_OldCustomerName As String
    ''' <summary>
    ''' Values held when each box got focus; the lost-focus and Enter handlers compare against them
    ''' to ignore events where nothing changed.
    ''' </summary>
    Private m_OldDateDebut, m_OldDateFin As DateTime
    Private m_OldReq, m_OldPo As String
    Private m_firstDate, m_lastDate As Date

    ''' <summary>
    ''' dernier customer utilisé lors du remplissage des references ou requisitions
    ''' </summary>
    ''' <remarks></remarks>
    Private m_custWhenReqFilled As String
    ''' <summary>
    ''' Customer search helper; it calls onTiersChange with the chosen customer id.
    ''' </summary>
    Private m_interfaceCache As CInterfaceCache_2Fields

    ''' <summary>
    ''' Converted with PointToScreen and passed to the search helper as the popup position for each
    ''' customer box.
    ''' </summary>
    Private m_tbx_CustomerCodeLocation As Point
    Private m_tbx_CustomerNameLocation As Point

#End Region

    Public Sub New()
        InitializeComponent()
        AddHandler Me.Load, AddressOf FRM_POStatus_Load
    End Sub

    ''' <summary>
    ''' Rights, header controls, the customer search and the characters stripped from part number
    ''' filters; the grid stays empty until a request runs.
    ''' </summary>
    Private Sub FRM_POStatus_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        InitStyle(Me)
        initModeOuverture()
        InitCartouche()
        ' The spread columns must exist before any customer load, since updateColsVisibility
        ' addresses them by index.
        MiseEnFormeSpread()
        ' The helper must exist before the customer boxes raise Enter, key or focus events, which
        ' all call into it.
        loadListeClient()
        ' Loaded before any filtering, since isSpreadObsoleteNeeded and appliqueFiltreLocal apply
        ' it to part-number text.
        getInterferChars()
        InitErrorProvider()
    End Sub

    Private Sub loadListeClient()
        m_interfaceCache = New CInterfaceCache_2Fields(TalvoVia.RSCache.typeCacheTiers.clientSPM, AddressOf onTiersChange, Me.MdiParent)
    End Sub

    ''' <summary>
    ''' Callback for a chosen customer. It records the id that requests and option loading use, lets
    ''' the helper fill the code and name boxes for it, then loads that customer's column choices,
    ''' which also forces the grid obsolete.
    ''' </summary>
    Private Sub onTiersChange(ByVal idTiers As Integer)
        m_options.idClient = idTiers
        m_interfaceCache.SearchId(idTiers, tbx_CustomerCode.Text, tbx_CustomerName.Text)
        loadClient(m_options.idClient)
    End Sub

    ''' <summary>
    ''' All four open items start disabled, so each call (including the one on every cell click)
    ''' restores exactly what the rights grant. A category row without the CONSULTER right leaves
    ''' its item disabled, and rows with other LIBELLE values are ignored.
    ''' </summary>
    Private Sub initModeOuverture()
        ctxmnu_open_req.Enabled = False
        ctxmnu_open_PO.Enabled = False
        ctxmnu_open_PN.Enabled = False
        ctxmnu_open_Invoice.Enabled = False

        If (m_modeOuverture <> SPM_Core.Module1.ModeOuverture.Creation) Then
            For i = 0 To SPM_Core.Module1.DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
                Dim Droit As DataRow = SPM_Core.Module1.DroitsUtilisateur.Tables("CATEGORIES").Rows(i) ' On récupére les droits sur cette catégorie

                Select Case Droit("LIBELLE")
                    Case "Category_POStatus"
                        ' MODIFIER chooses between edit and consult mode; consult mode then
                        ' disables the column list in InitCartouche, which Load runs after this
                        ' method.
                        If SPM_Core.Module1.DroitsUtilisateur.Tables("CATEGORIES").Rows(i).Item("MODIFIER") Then
                            m_modeOuverture = SPM_Core.Module1.ModeOuverture.Modif
                        Else
                            m_modeOuverture = SPM_Core.Module1.ModeOuverture.Consult
                        End If

                    Case "Category_Requisition"
                        If SPM_Core.Module1.DroitsUtilisateur.Tables("CATEGORIES").Rows(i).Item("CONSULTER") Then
                            ctxmnu_open_req.Enabled = True
                        End If

                    Case "Category_PO"
                        If SPM_Core.Module1.DroitsUtilisateur.Tables("CATEGORIES").Rows(i).Item("CONSULTER") Then
                            ctxmnu_open_PO.Enabled = True
                        End If

                    Case "Category_PN"
                        If SPM_Core.Module1.DroitsUtilisateur.Tables("CATEGORIES").Rows(i).Item("CONSULTER") Then
                            ctxmnu_open_PN.Enabled = True
                        End If

                    Case "Category_CustomerInvoice"
                        If SPM_Core.Module1.DroitsUtilisateur.Tables("CATEGORIES").Rows(i).Item("CONSULTER") Then
                            ctxmnu_open_Invoice.Enabled = True
                        End If

                End Select

            Next
        End If

    End Sub

    Private Sub initDTP()
        ' Both pickers show dates in the same user-defined format as the grid's date cells.
        dtp_debut.CustomFormat = DateTimeCell.UserDefinedFormat
        dtp_Fin.CustomFormat = DateTimeCell.UserDefinedFormat
    End Sub

    ''' <summary>
    ''' Prepares the filter area before any data exists. The obsolete button stays hidden until a
    ''' result is shown, and the column list stays empty until loadClient refills it for a customer.
    ''' </summary>
    Private Sub InitCartouche()
        btn_obso.Visible = False

        initDTP()

        If m_modeOuverture = SPM_Core.Module1.ModeOuverture.Consult Then
            CLB_Colonnes.Enabled = False
        End If

        CLB_Colonnes.Items.Clear()
    End Sub

    ''' <summary>
    ''' Prepares a freshly fetched result for display and local filtering. The two added columns
    ''' have no type given, so they hold strings: dateFiltre keeps each row's received date, and
    ''' payed holds a localized payment label. Header rows, which carry a PO Status, get that status
    ''' localized. Detail rows lose their displayed received date, get the shipment markers in their
    ''' details text replaced with localized words, and get a payment label. It must run only once
    ''' per fetched DataSet, because adding a column name that already exists throws.
    ''' </summary>
    Private Sub traducDataset()
        Dim fin As Integer

        'd'abord on rajoute la coonnes date filtre
        m_datasource.Tables(0).Columns.Add(New System.Data.DataColumn("dateFiltre"))
        m_datasource.Tables(0).Columns.Add(New System.Data.DataColumn("payed"))


        For ligne As Integer = 0 To m_datasource.Tables(0).Rows.Count - 1
            With m_datasource.Tables(0).Rows(ligne)
                ' Copied before the detail-row branch clears date rcvd, so appliqueFiltreLocal can
                ' still date-filter detail lines.
                .Item("dateFiltre") = .Item("date rcvd")
                If Not TypeOf (.Item("PO Status")) Is DBNull Then
                    .Item("PO Status") = GetLocalStr(CType(.Item("PO Status"), String))
                Else
                    .Item("date rcvd") = DBNull.Value
                    .Item("Details of Qty Shipped") = .Item("Details of Qty Shipped").replace("/AWB#", GetLocalStr("POStatus_AWB#"))
                    .Item("Details of Qty Shipped") = .Item("Details of Qty Shipped").replace("/Collected", GetLocalStr("POStatus_Collected"))
                    .Item("Details of Qty Shipped") = .Item("Details of Qty Shipped").replace("/Not shipped", GetLocalStr("POStatus_NotShipped"))
                    .Item("Details of Qty Shipped") = .Item("Details of Qty Shipped").replace("/Hand delivered", GetLocalStr("POStatus_HandDelivered"))

                    ' Example: flagFullyPayed 1 gives the POStatus_PartialPayed text. Any value
                    ' other than 0, 1 or 2 throws, and the result is not displayed.
                    fin = CInt(.Item("flagFullyPayed"))
                    Dim payed As String = Nothing
                    Select Case fin
                        Case 0
                            payed = GetLocalStr("POStatus_NoPayed")
                        Case 1
                            payed = GetLocalStr("POStatus_PartialPayed")
                        Case 2
                            payed = GetLocalStr("POStatus_YesPayed")
                        Case Else
                            Throw New Exception("frm_POstatus.traducDataset: flagfullypayed non traité")
                    End Select
                    .Item("payed") = payed
                End If

            End With

        Next

    End Sub

    ''' <summary>
    ''' Needs at least two rows (Count - 1 &gt; 0). An unchecked picker then gets the first or the
    ''' last row's received date. The picker is checked only while the value is set and is unchecked
    ''' again, so it shows the result's range without becoming a filter. It runs before
    ''' traducDataset, while detail rows still carry their received date.
    ''' </summary>
    Private Sub InitDates()
        If m_datasource.Tables(0).Rows.Count - 1 > 0 Then
            If Not dtp_debut.Checked Then
                dtp_debut.Checked = True
                dtp_debut.Value = m_datasource.Tables(0).Rows(0).Item("DATE rcvd")
                dtp_debut.Checked = False

            End If
            If Not dtp_Fin.Checked Then
                dtp_Fin.Checked = True
                dtp_Fin.Value = m_datasource.Tables(0).Rows(m_datasource.Tables(0).Rows.Count - 1).Item("date rcvd")
                dtp_Fin.Checked = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies the per-row formatting that binding cannot: icons, quantity decimals and group
    ''' colors. Table rows and sheet rows are matched by position, which holds because auto-sort is
    ''' off for every column. It runs after every bind in afficheSpread, and it hides the obsolete
    ''' button because the grid now matches the filters.
    ''' </summary>
    Private Sub TraiteSpread()
        'On change la couleur des lignes paires 
        Dim CouleurPaire As System.Drawing.Color = Constantes.K_COLOR_SPREAD_ODDROWBACKCOLOR
        Dim CouleurImpaire As System.Drawing.Color = System.Drawing.Color.FromArgb(255, 255, 255)

        Dim ds As DataSet = CType(FPS_RESULT_Sheet1.DataSource, DataSet)

        Dim TempCellType As FarPoint.Win.Spread.CellType.GeneralCellType
        Dim TempCellTypeErreurs As FarPoint.Win.Spread.CellType.NumberCellType

        Dim CompteurAffichage As Integer = 1

        For i = 0 To ds.Tables(0).Rows.Count - 1

            ' A true flag becomes a centered image in a general cell. The value is then cleared in
            ' every case, so the column shows the icon or nothing, never True or False.
            If FPS_RESULT_Sheet1.Cells(i, col_Dropship).Value = True Then
                TempCellType = New FarPoint.Win.Spread.CellType.GeneralCellType
                CType(TempCellType, FarPoint.Win.Spread.CellType.EditBaseCellType).BackgroundImage = New FarPoint.Win.Picture(CType(images.GetObject("DropShipment2"), Image))
                CType(TempCellType, FarPoint.Win.Spread.CellType.EditBaseCellType).BackgroundImage.AlignHorz = FarPoint.Win.HorizontalAlignment.Center
                FPS_RESULT_Sheet1.Cells(i, col_Dropship).CellType = TempCellType
            End If
            FPS_RESULT_Sheet1.Cells(i, col_Dropship).Value = Nothing

            If FPS_RESULT_Sheet1.Cells(i, col_HazMat).Value = True Then
                TempCellType = New FarPoint.Win.Spread.CellType.GeneralCellType
                CType(TempCellType, FarPoint.Win.Spread.CellType.EditBaseCellType).BackgroundImage = New FarPoint.Win.Picture(CType(images.GetObject("HazMat"), Image))
                CType(TempCellType, FarPoint.Win.Spread.CellType.EditBaseCellType).BackgroundImage.AlignHorz = FarPoint.Win.HorizontalAlignment.Center
                FPS_RESULT_Sheet1.Cells(i, col_HazMat).CellType = TempCellType
            End If
            FPS_RESULT_Sheet1.Cells(i, col_HazMat).Value = Nothing

            ' One number cell type per row, shared by its three quantity columns. Example: with
            ' UnitCanBeSplit true, 2.5 shows as 2.50; with it false, values show with no decimals.
            TempCellTypeErreurs = New FarPoint.Win.Spread.CellType.NumberCellType
            If FPS_RESULT_Sheet1.Cells(i, col_UnitCanBeSplit).Value = True Then
                TempCellTypeErreurs.DecimalPlaces = 2
            Else
                TempCellTypeErreurs.DecimalPlaces = 0
            End If
            FPS_RESULT_Sheet1.Cells(i, col_QtyDelivered).CellType = TempCellTypeErreurs
            FPS_RESULT_Sheet1.Cells(i, col_QtyOrdered).CellType = TempCellTypeErreurs
            FPS_RESULT_Sheet1.Cells(i, col_BckOrdered).CellType = TempCellTypeErreurs

        Next


        ' Colors follow PO groups, not single rows: the counter moves at each row with a PO #, and
        ' detail rows keep their header's color. Example: header, detail, header gives counters 2,
        ' 2, 3, so the first group is white and the second takes the odd-row color constant.
        For i = 0 To ds.Tables(0).Rows.Count - 1
            With ds.Tables(0).Rows(i)
                If Not TypeOf (.Item("PO #")) Is DBNull Then
                    CompteurAffichage = CompteurAffichage + 1
                Else
                    ' Detail rows show no received date.
                    FPS_RESULT_Sheet1.Cells(i, col_PODateReceived).Value = Nothing
                End If

                If CompteurAffichage Mod 2 = 0 Then
                    FPS_RESULT_Sheet1.Rows(i).BackColor = CouleurImpaire
                Else
                    FPS_RESULT_Sheet1.Rows(i).BackColor = CouleurPaire
                End If


            End With
        Next
        btn_obso.Visible = False
    End Sub


    ''' <summary>
    ''' Decides whether the current filter can be served from the last result. It returns False only
    ''' when every compared filter is at least as narrow as at the last request, so all wanted rows
    ''' are already in m_lastRequest. A filter absent from the last request never forces a new one,
    ''' since adding it only removes rows. Customer, requisition and PO are not compared here.
    ''' </summary>
    Private Function isSpreadObsoleteNeeded() As Boolean
        If m_lastFiltre Is Nothing Then Return True

        Dim isObso As Boolean = False

        updateOptions()
        ' Serial number: a longer text that starts with the old one narrows the result. Example:
        ' last AB and now ABC stays local; now A, or an empty box, needs a new request. In VB an
        ' empty string equals Nothing, so an empty box counts as no filter.
        If Not m_lastFiltre.sn = Nothing Then
            If m_options.sn = Nothing Then
                isObso = True
            Else
                If Not m_options.sn.StartsWith(m_lastFiltre.sn) Then
                    isObso = True
                End If
            End If
        End If
        If Not m_lastFiltre.pn = Nothing Then 'si la referenc est renseigné
            'le champ pn ne doit pas valoir nothing dans nos options
            If m_options.pn = Nothing Then
                isObso = True
            Else
                'si l'opération précédente a modifié les donnees, alors elles ont déjà été trimmé
                If Not m_options.pn.Trim(Me.m_interferChar.ToCharArray()).StartsWith(m_lastFiltre.pn.Trim(Me.m_interferChar.ToCharArray())) Then
                    isObso = True
                End If
            End If
        End If
        ' Check-box filters: switching off a restriction that was on brings back rows the last
        ' request excluded.
        If m_lastFiltre.statusInProgressOnly Then
            If Not m_options.statusInProgressOnly Then
                isObso = True
            End If
        End If
        ' A start date on or before the last one widens the range. Example: last start on the 10th
        ' and new start on the 12th stays local; the 10th or earlier needs a new request.
        If Not m_lastFiltre.dateDebut = Nothing Then
            If m_options.dateDebut = Nothing Then
                isObso = True
            Else
                If Date.Parse(m_lastFiltre.dateDebut) >= Date.Parse(m_options.dateDebut) Then
                    isObso = True
                End If
            End If
        End If
        ' Mirror rule for the end date: an end on or after the last one widens the range.
        If Not m_lastFiltre.dateFin = Nothing Then
            If m_options.dateFin = Nothing Then
                isObso = True
            Else
                If Date.Parse(m_lastFiltre.dateFin) <= Date.Parse(m_options.dateFin) Then
                    isObso = True
                End If
            End If
        End If

        If m_lastFiltre.NotFullyInvoiced Then
            If Not m_options.NotFullyInvoiced Then
                isObso = True
            End If
        End If
        If m_lastFiltre.NotFullyPayed Then
            If Not m_options.NotFullyPayed Then
                isObso = True
            End If
        End If

        Return isObso
    End Function

    'Procedure qui permet de verifier que deux options sont les memes
    Private Function isEgal(ByVal a As TalvoVia.RSRequisition.SPOStatusOptions, ByVal b As TalvoVia.RSRequisition.SPOStatusOptions) As Boolean
        ' Compares every option field, including customer, requisition and PO, which
        ' isSpreadObsoleteNeeded leaves out; any single difference gives False.
        Dim egal As Boolean = True

        If Not a.dateDebut = b.dateDebut Then
            egal = False
        End If
        If Not a.dateFin = b.dateFin Then
            egal = False
        End If
        If Not a.idClient = b.idClient Then
            egal = False
        End If
        If Not a.pn = b.pn Then
            egal = False
        End If
        If Not a.PO = b.PO Then
            egal = False
        End If
        If Not a.requisition = b.requisition Then
            egal = False
        End If
        If Not a.sn = b.sn Then
            egal = False
        End If
        If Not a.statusInProgressOnly = b.statusInProgressOnly Then
            egal = False
        End If
        If Not a.NotFullyInvoiced = b.NotFullyInvoiced Then
            egal = False
        End If
        If Not a.NotFullyPayed = b.NotFullyPayed Then
            egal = False
        End If

        Return egal
    End Function

    ''' <summary>
    ''' Rebuilds m_datasource from a copy of m_lastRequest, keeping whole PO groups. A first pass
    ''' numbers the groups in idGroupe and tests only detail rows against the filter. A group is
    ''' kept when at least one of its detail lines passes; its header and all its lines then stay,
    ''' not just the matching ones. Example: a group with serial numbers X1 and Y2, filtered on X,
    ''' keeps the header, X1 and Y2.
    ''' </summary>
    Private Sub appliqueFiltreLocal()
        Dim resDs As DataSet = m_lastRequest.Copy
        resDs.Tables(0).Columns.Add(New System.Data.DataColumn("idGroupe"))

        Dim idGroupe As Integer
        Dim passeFiltre As Boolean
        Dim ids As New ArrayList

        idGroupe = 0
        For i = 0 To resDs.Tables(0).Rows.Count - 1
            Dim dr As DataRow = resDs.Tables(0).Rows(i)
            ' A row with a PO # opens a new group; detail rows before any header would fall into
            ' group 0.
            If Not TypeOf (dr("PO #")) Is DBNull Then
                idGroupe += 1
                dr("idGroupe") = idGroupe
            Else
                dr("idGroupe") = idGroupe

                passeFiltre = True
                If Not m_options.sn = Nothing Then
                    If Not CType(dr("Serial Number"), System.String).StartsWith(m_options.sn) Then
                        passeFiltre = False
                    End If
                End If

                If Not m_options.pn = Nothing Then
                    ' The characters of m_interferChar are taken out of the typed part number
                    ' before the prefix test against the trimpn column.
                    If Not CType(dr("trimpn"), System.String).StartsWith(RetireCaracteres(m_options.pn, m_interferChar)) Then
                        passeFiltre = False
                    End If
                End If
                If m_options.statusInProgressOnly Then
                    If dr("flaginprogress") = False Then
                        passeFiltre = False
                    End If
                End If
                ' With both dates set, a line must lie strictly between them; with only a start,
                ' strictly after it; with only an end, strictly before it. The end-date block
                ' repeats the interval test with the same outcome. dateFiltre is a string column,
                ' hence the parse.
                If Not m_options.dateDebut = Nothing Then
                    If Not m_options.dateFin = Nothing Then
                        'date dans l'interval ?
                        If Date.Parse(CType(dr("dateFiltre"), System.String)) > m_options.dateDebut AndAlso Date.Parse(CType(dr("dateFiltre"), System.String)) < m_options.dateFin Then
                        Else
                            passeFiltre = False
                        End If
                    Else
                        If Date.Parse(CType(dr("dateFiltre"), System.String)) <= m_options.dateDebut Then
                            passeFiltre = False
                        End If
                    End If
                End If
                If Not m_options.dateFin = Nothing Then
                    If Not m_options.dateDebut = Nothing Then
                        'date dans l'interval ?
                        If Date.Parse(CType(dr("dateFiltre"), System.String)) > m_options.dateDebut AndAlso Date.Parse(CType(dr("dateFiltre"), System.String)) < m_options.dateFin Then
                        Else
                            passeFiltre = False
                        End If
                    Else
                        If Date.Parse(CType(dr("dateFiltre"), System.String)) >= m_options.dateFin Then
                            passeFiltre = False
                        End If
                    End If
                End If

                ' Not fully invoiced keeps lines whose flagFullyInvoiced is 0. Not fully paid
                ' keeps flags 0 and 1, which traducDataset labels as unpaid and partly paid.
                If m_options.NotFullyInvoiced Then
                    If Not dr("flagFullyInvoiced") = 0 Then
                        passeFiltre = False
                    End If
                End If
                If m_options.NotFullyPayed Then
                    If Not dr("flagFullyPayed") < 2 Then
                        passeFiltre = False
                    End If
                End If

                If passeFiltre Then
                    ids.Add(dr("idGroupe"))
                End If
            End If
        Next

        ' Rows are removed while the loop walks the original count, which a VB For loop reads only
        ' once; pasWhile shifts the index by the rows already removed. Example: with five rows,
        ' removing row 1 makes i = 2 read index 1, which is the former row 2.
        Dim pasWhile As Integer
        pasWhile = 0
        For i = 0 To resDs.Tables(0).Rows.Count - 1
            Dim dr As DataRow = resDs.Tables(0).Rows(i - pasWhile)
            Dim trouve As Boolean = False
            For Each id As Integer In ids
                If dr("idGroupe") = id Then
                    trouve = True
                End If
            Next
            If Not trouve Then
                resDs.Tables(0).Rows.RemoveAt(i - pasWhile)
                pasWhile += 1
            End If
        Next

        ' Only m_datasource is replaced, so the grid shows the filtered copy while m_lastRequest
        ' keeps the full result.
        m_datasource = resDs

        afficheSpread()
    End Sub

    ''' <summary>
    ''' Entry point for every filter change. Unless forced, a narrowing change is applied at once by
    ''' appliqueFiltreLocal. Otherwise the grid is flagged obsolete; when a result is bound, every
    ''' row turns MistyRose and the rerun button appears, until TraiteSpread restores the colors
    ''' after the next bind. Handlers that change the customer, requisition or PO pass
    ''' forceObsolete.
    ''' </summary>
    Private Sub setSpreadObsolete(Optional ByVal forceObsolete As Boolean = False)
        Dim i As Integer
        updateOptions()

        If forceObsolete = False Then
            If isSpreadObsoleteNeeded() = False Then
                appliqueFiltreLocal()
                Return
            End If
        End If
        m_isObsolete = True
        If FPS_RESULT_Sheet1.DataSource Is Nothing Then
        Else
            btn_obso.Visible = True
            For i = 0 To FPS_RESULT_Sheet1.RowCount - 1
                FPS_RESULT_Sheet1.Rows(i).BackColor = System.Drawing.Color.MistyRose
            Next
        End If

    End Sub

    ''' <summary>
    ''' Describes the 30 grid columns, indexed by the col_ fields: localized header, width, initial
    ''' visibility, cell type, and Champs, the DataSet column each one binds to. The payed field
    ''' exists only after traducDataset adds it. The separator has no Champs and binds to nothing.
    ''' UnitCanBeSplit is hidden but still bound, so TraiteSpread can read it.
    ''' </summary>
    Private Sub MiseEnFormeSpread()
        Dim Cols(29) As Module1.SpreadColumn

        Cols(col_PONumber).HeaderText = GetLocalStr("POStatus_PO#")
        Cols(col_PONumber).Width = Constantes.FPS_COLWIDTH_NUMDOC
        Cols(col_PONumber).Visible = True
        Cols(col_PONumber).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        Cols(col_PONumber).Champs = ""
        Cols(col_PONumber).Champs = "PO #"

        Cols(col_PODateReceived).HeaderText = GetLocalStr("POStatus_POReceived")
        Cols(col_PODateReceived).Width = 100
        Cols(col_PODateReceived).Visible = True
        Cols(col_PODateReceived).CellType = DateCell
        Cols(col_PODateReceived).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Cols(col_PODateReceived).Champs = "DATE rcvd"

        Cols(col_PartNumber).HeaderText = GetLocalStr("POStatus_PartNumber")
        Cols(col_PartNumber).Width = 120
        Cols(col_PartNumber).Visible = True
        Cols(col_PartNumber).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        Cols(col_PartNumber).Champs = "Part Number"

        Cols(col_separator).HeaderText = ""
        Cols(col_separator).Width = 2
        Cols(col_separator).Visible = True
        Cols(col_separator).CellType = New FarPoint.Win.Spread.CellType.TextCellType

        Cols(col_AltPN).HeaderText = GetLocalStr("POStatus_AltPN")
        Cols(col_AltPN).Width = 120
        Cols(col_AltPN).Visible = True
        Cols(col_AltPN).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        Cols(col_AltPN).Champs = "Alternate"

        Cols(col_Description).HeaderText = GetLocalStr("POStatus_Description")
        Cols(col_Description).Width = 120
        Cols(col_Description).Visible = True
        Cols(col_Description).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        Cols(col_Description).Champs = "Description"

        Cols(col_POStatus).HeaderText = GetLocalStr("POStatus_POStatus")
        Cols(col_POStatus).Width = Constantes.FPS_COLWIDTH_STATUS
        Cols(col_POStatus).Visible = True
        Cols(col_POStatus).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        Cols(col_POStatus).Champs = "PO Status"

        Cols(col_UOM).HeaderText = GetLocalStr("POStatus_UOM")
        Cols(col_UOM).Width = 60
        Cols(col_UOM).Visible = True
        Cols(col_UOM).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        Cols(col_UOM).Champs = "UOM"
        Cols(col_UOM).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Center

        Cols(col_QtyOrdered).HeaderText = GetLocalStr("POStatus_QTYOrdered")
        Cols(col_QtyOrdered).Width = 50
        Cols(col_QtyOrdered).Visible = True
        Cols(col_QtyOrdered).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Cols(col_QtyOrdered).Locked = False
        Cols(col_QtyOrdered).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Cols(col_QtyOrdered).Champs = "Qty Ordered"

        Cols(col_BckOrdered).HeaderText = GetLocalStr("POStatus_BckOrder")
        Cols(col_BckOrdered).Width = 50
        Cols(col_BckOrdered).Visible = True
        Cols(col_BckOrdered).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Cols(col_BckOrdered).Locked = False
        Cols(col_BckOrdered).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Cols(col_BckOrdered).Champs = "Bck Order"


        Cols(col_QtyDelivered).HeaderText = GetLocalStr("POStatus_QtyDelivered")
        Cols(col_QtyDelivered).Width = 50
        Cols(col_QtyDelivered).Visible = True
        Cols(col_QtyDelivered).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Cols(col_QtyDelivered).Locked = True
        Cols(col_QtyDelivered).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Cols(col_QtyDelivered).Champs = "Qty Delivered"

        Cols(col_Details).HeaderText = GetLocalStr("POStatus_Detail")
        Cols(col_Details).Width = 280
        Cols(col_Details).Visible = True
        Cols(col_Details).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        Cols(col_Details).Locked = True
        Cols(col_Details).Champs = "Details of Qty Shipped"
        Cols(col_Details).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Center

        Cols(col_Deadline).HeaderText = GetLocalStr("POStatus_DeadLine")
        Cols(col_Deadline).Width = 75
        Cols(col_Deadline).Visible = True
        Cols(col_Deadline).CellType = DateCell
        Cols(col_Deadline).Locked = True
        Cols(col_Deadline).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Cols(col_Deadline).Champs = "Deadline"

        ' Shows item numbers as whole numbers.
        Dim ctNumero As New FarPoint.Win.Spread.CellType.NumberCellType
        ctNumero.DecimalPlaces = 0
        Cols(col_Item).HeaderText = GetLocalStr("POStatus_Item")
        Cols(col_Item).Width = 30
        Cols(col_Item).Visible = Me.col_Item_Visible
        Cols(col_Item).CellType = ctNumero
        Cols(col_Item).Locked = True
        Cols(col_Item).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Cols(col_Item).Champs = "Item #"

        Cols(col_Condition).HeaderText = GetLocalStr("POStatus_Condition")
        Cols(col_Condition).Width = Constantes.FPS_COLWIDTH_CD
        Cols(col_Condition).Visible = Me.col_Condition_Visible
        Cols(col_Condition).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        Cols(col_Condition).Locked = True
        Cols(col_Condition).Champs = "Cond."
        Cols(col_Condition).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Center

        Cols(col_SerialNumber).HeaderText = GetLocalStr("POStatus_SerialNumber")
        Cols(col_SerialNumber).Width = 60
        Cols(col_SerialNumber).Visible = Me.col_SerialNumber_Visible
        Cols(col_SerialNumber).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        Cols(col_SerialNumber).Locked = True
        Cols(col_SerialNumber).Champs = "Serial Number"

        Cols(col_Currency).HeaderText = GetLocalStr("POStatus_Currency")
        Cols(col_Currency).Width = Constantes.FPS_COLWIDTH_CURRENCY
        Cols(col_Currency).Visible = Me.col_Currency_Visible
        Cols(col_Currency).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        Cols(col_Currency).Locked = True
        Cols(col_Currency).Champs = "Currency"
        Cols(col_Currency).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Center

        ' One instance shared by the unit and extended price columns: two decimals, with the
        ' symbol hidden.
        Dim ctMoney As New FarPoint.Win.Spread.CellType.CurrencyCellType
        ctMoney.DecimalPlaces = 2
        ctMoney.CurrencySymbol = "€"
        ctMoney.ShowCurrencySymbol = False

        Cols(col_UnitPrice).HeaderText = GetLocalStr("POStatus_UnitPrice")
        Cols(col_UnitPrice).Width = 80
        Cols(col_UnitPrice).Visible = Me.col_UnitPrice_Visible
        Cols(col_UnitPrice).CellType = ctMoney
        Cols(col_UnitPrice).Locked = True
        Cols(col_UnitPrice).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Cols(col_UnitPrice).Champs = "Unit Price"

        Cols(col_ExtendedSellPrice).HeaderText = GetLocalStr("POStatus_ExtSellPrice")
        Cols(col_ExtendedSellPrice).Width = 80
        Cols(col_ExtendedSellPrice).Visible = Me.col_ExtendedSellPrice_Visible
        Cols(col_ExtendedSellPrice).CellType = ctMoney
        Cols(col_ExtendedSellPrice).Locked = True
        Cols(col_ExtendedSellPrice).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Cols(col_ExtendedSellPrice).Champs = "Extended Price"

        Cols(col_DNNumdoc).HeaderText = GetLocalStr("POStatus_DNNumdoc")
        Cols(col_DNNumdoc).Width = 100
        Cols(col_DNNumdoc).Visible = Me.col_DNNumdoc_Visible
        Cols(col_DNNumdoc).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        Cols(col_DNNumdoc).Locked = True
        Cols(col_DNNumdoc).Champs = "DN #"

        Cols(col_Invoice).HeaderText = GetLocalStr("POStatus_Invoice")
        Cols(col_Invoice).Width = Constantes.FPS_COLWIDTH_NUMDOC
        Cols(col_Invoice).Visible = Me.col_Invoice_Visible
        Cols(col_Invoice).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        Cols(col_Invoice).Locked = True
        Cols(col_Invoice).Champs = "Invoices #"
        Cols(col_Invoice).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left

        Cols(col_paiementRcvd).HeaderText = GetLocalStr("POStatus_paiementRcvd")
        Cols(col_paiementRcvd).Width = 70
        Cols(col_paiementRcvd).Visible = Me.col_paiementRcvd_Visible
        Cols(col_paiementRcvd).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        Cols(col_paiementRcvd).Locked = True
        Cols(col_paiementRcvd).Champs = "payed"
        Cols(col_paiementRcvd).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left

        Cols(col_HazMat).HeaderText = GetLocalStr("POStatus_HazMat")
        Cols(col_HazMat).Width = 30
        Cols(col_HazMat).Visible = Me.col_HazMat_Visible
        Cols(col_HazMat).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        Cols(col_HazMat).Locked = True
        Cols(col_HazMat).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Cols(col_HazMat).Champs = "Haz.Mat."

        Cols(col_Dropship).HeaderText = GetLocalStr("POStatus_DropShip")
        Cols(col_Dropship).Width = 30
        Cols(col_Dropship).Visible = Me.col_Dropship_Visible
        Cols(col_Dropship).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        Cols(col_Dropship).Locked = True
        Cols(col_Dropship).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Cols(col_Dropship).Champs = "Drop Ship"
        Cols(col_Dropship).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Center

        Cols(col_FinalDestination).HeaderText = GetLocalStr("POStatus_FinalDest")
        Cols(col_FinalDestination).Width = 130
        Cols(col_FinalDestination).Visible = Me.col_FinalDestination_Visible
        Cols(col_FinalDestination).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        Cols(col_FinalDestination).Locked = True
        Cols(col_FinalDestination).Champs = "Final Destination"
        Cols(col_FinalDestination).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Center

        Cols(col_Requisition).HeaderText = GetLocalStr("POStatus_Requisition")
        Cols(col_Requisition).Width = Constantes.FPS_COLWIDTH_NUMDOC
        Cols(col_Requisition).Visible = Me.col_Requisition_Visible
        Cols(col_Requisition).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        Cols(col_Requisition).Locked = True
        Cols(col_Requisition).Champs = "Requisition Numdoc"
        Cols(col_Requisition).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left

        Cols(col_AeroPO).HeaderText = GetLocalStr("POStatus_PO")
        Cols(col_AeroPO).Width = Constantes.FPS_COLWIDTH_NUMDOC
        Cols(col_AeroPO).Visible = Me.col_AeroPO_Visible
        Cols(col_AeroPO).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        Cols(col_AeroPO).Locked = True
        Cols(col_AeroPO).Champs = "PO Numdoc"
        Cols(col_AeroPO).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left

        Cols(col_SupplierCode).HeaderText = GetLocalStr("POStatus_SupplierCode")
        Cols(col_SupplierCode).Width = 70
        Cols(col_SupplierCode).Visible = Me.col_SupplierCode_Visible
        Cols(col_SupplierCode).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        Cols(col_SupplierCode).Locked = True
        Cols(col_SupplierCode).Champs = "Supplier Code"

        Cols(col_ManufacturerCode).HeaderText = GetLocalStr("POStatus_ManufacturerCode")
        Cols(col_ManufacturerCode).Width = 70
        Cols(col_ManufacturerCode).Visible = Me.col_ManufacturerCode_Visible
        Cols(col_ManufacturerCode).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        Cols(col_ManufacturerCode).Locked = True
        Cols(col_ManufacturerCode).Champs = "Manufacturer Code"

        Cols(col_UnitCanBeSplit).HeaderText = ""
        Cols(col_UnitCanBeSplit).Width = 1
        Cols(col_UnitCanBeSplit).Visible = False
        Cols(col_UnitCanBeSplit).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        Cols(col_UnitCanBeSplit).Locked = True
        Cols(col_UnitCanBeSplit).Champs = "UnitCanBeSplit"

        InitSpreadForPOStatus(FPS_RESULT, Cols, Nothing)
    End Sub

    ''' <summary>
    ''' Applies the descriptors to every sheet. Automatic cell types, headings, sizing and column
    ''' generation are turned off. Binding a DataSet then fills only the columns whose DataField
    ''' names a table column, and it keeps the cell types set here. Every column is locked whatever
    ''' its descriptor's Locked value. The sheet ends in single-select mode with whole-row
    ''' selection.
    ''' </summary>
    Private Sub InitSpreadForPOStatus(ByRef Spread As FarPoint.Win.Spread.FpSpread, ByVal Cols() As Module1.SpreadColumn, ByVal ColHeaderArrayList As ArrayList)

        Spread.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Spread.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Spread.EditModeReplace = True
        Dim ShtGridLine As FarPoint.Win.Spread.GridLine
        ShtGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.None)
        ' Horizontal grid lines are removed on the active sheet only; the group banding comes from
        ' the colors set in TraiteSpread.
        Spread.ActiveSheet.HorizontalGridLine = ShtGridLine

        Spread.ScrollBarMaxAlign = True

        For Each Sht As SheetView In Spread.Sheets

            Sht.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.SelectionColors
            Sht.SelectionBackColor = Constantes.K_COLOR_SPREAD_SELECTIONBACKCOLOR
            Sht.DataAutoCellTypes = False
            Sht.DataAutoHeadings = False
            Sht.DataAutoSizeColumns = False
            Sht.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
            Sht.Rows.Default.Height = 15
            Sht.RowCount = 20
            Sht.RowHeaderAutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
            Sht.ColumnHeaderAutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
            Sht.AutoGenerateColumns = False
            Sht.Rows.Default.Resizable = False

            ' Cols has 30 entries, so GetUpperBound gives 29 and the sheet gets 30 columns.
            Sht.ColumnCount = Cols.GetUpperBound(0) + 1
            Sht.ColumnHeader.RowCount = 1
            Sht.ColumnHeader.Rows(0).Height = 45
            ' A zero width hides the row header.
            Sht.RowHeader.Columns(0).Width = 0

            For idxCol As Integer = 0 To Cols.GetUpperBound(0)
                Sht.Columns(idxCol).AllowAutoSort = False
                If Cols(idxCol).HeaderText <> "" Then
                    Sht.ColumnHeader.Cells(0, idxCol).Value = Cols(idxCol).HeaderText
                End If
                If Cols(idxCol).Width <> 0 Then
                    Sht.Columns(idxCol).Width = Cols(idxCol).Width
                End If
                Sht.Columns(idxCol).Visible = Cols(idxCol).Visible
                If Cols(idxCol).Champs <> "" Then
                    Sht.Columns(idxCol).DataField = Cols(idxCol).Champs
                End If
                Sht.Columns(idxCol).HorizontalAlignment = Cols(idxCol).HAlign
                Sht.Columns(idxCol).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
                Sht.Columns(idxCol).CellType = Cols(idxCol).CellType
                Sht.Columns(idxCol).Locked = True
            Next
            ' The first four columns (PO #, received date, part number and the separator) stay in
            ' place while scrolling.
            Sht.FrozenColumnCount = 4

            Sht.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
            Sht.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect

        Next
    End Sub


#Region " Global "
    ''' <summary>
    ''' Characters taken off part numbers before they are compared; both the obsolescence test and
    ''' the local filter use them.
    ''' </summary>
    Private Sub getInterferChars()
        m_interferChar = webPN.getInterferChars()
    End Sub

    Private Sub tbx_CustomerCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbx_CustomerCode.KeyPress

        ' Enter is consumed so the box does not beep. The helper searches by code and places its
        ' popup at the box's stored screen point.
        If e.KeyChar = ControlChars.Cr Then
            e.Handled = True
            m_interfaceCache.onKeyEnterPressed(tbx_CustomerCode.Text, tbx_CustomerName.Text, CCacheTiers.ChampsRecherche.byCode, Me.PointToScreen(Me.m_tbx_CustomerCodeLocation))
        End If
    End Sub

    Private Sub clearRequisitionsTbx()
        Me.tbx_PO.Text = ""
        Me.tbx_Requisition.Text = ""
    End Sub

    Private Sub tbx_CustomerName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbx_CustomerName.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            e.Handled = True
            m_interfaceCache.onKeyEnterPressed(tbx_CustomerCode.Text, tbx_CustomerName.Text, CCacheTiers.ChampsRecherche.byName, Me.PointToScreen(Me.m_tbx_CustomerNameLocation))
        End If
    End Sub

#End Region
#Region " Requisition Panel "


    ''' <summary>
    ''' Binds m_datasource and reformats it. TraiteSpread must follow every bind, since colors,
    ''' icons and quantity formats are set per row after binding. Does nothing while
    ''' m_chargementEnCours is set.
    ''' </summary>
    Private Sub afficheSpread()
        If Not m_chargementEnCours Then
            FPS_RESULT_Sheet1.DataSource = m_datasource
            TraiteSpread()
        End If
    End Sub

    ''' <summary>
    ''' Copies the controls into m_options. An unchecked picker or an empty box becomes Nothing,
    ''' which the filters treat as absent. The part number loses only its leading and trailing
    ''' hyphens. Example: --AB-12- becomes AB-12.
    ''' </summary>
    Private Sub updateOptions()
        If dtp_debut.Checked Then
            m_options.dateDebut = dtp_debut.Value
        Else
            m_options.dateDebut = Nothing
        End If
        If dtp_Fin.Checked Then
            m_options.dateFin = dtp_Fin.Value
        Else
            m_options.dateFin = Nothing
        End If
        If Not tbx_PartNumber.Text = "" Then
            m_options.pn = tbx_PartNumber.Text.Trim(New Char() {"-"c})
        Else
            m_options.pn = Nothing
        End If
        If Not tbx_SN.Text = "" Then
            m_options.sn = tbx_SN.Text
        Else
            m_options.sn = Nothing
        End If
        If Not tbx_Requisition.Text = "" Then
            m_options.requisition = tbx_Requisition.Text
        Else
            m_options.requisition = Nothing
        End If
        If Not tbx_PO.Text = "" Then
            m_options.PO = tbx_PO.Text
        Else
            m_options.PO = Nothing
        End If

        m_options.statusInProgressOnly = chb_status.Checked
        m_options.NotFullyInvoiced = chb_invoced.Checked
        m_options.NotFullyPayed = chb_payed.Checked

    End Sub


    ''' <summary>
    ''' Runs a server request for the current filter; the obsolete button and RefreshDocument reach
    ''' the same code. The options are copied into m_lastFiltre so that later updateOptions calls on
    ''' m_options cannot move the baseline the obsolescence test compares with.
    ''' </summary>
    Private Sub BTN_EXECUTEREQUEST_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTN_EXECUTEREQUEST.Click, btn_obso.Click
        updateOptions()

        If Not verifChampsObligatoires() Then
            Exit Sub
        End If


        m_lastFiltre = CType(CopyObject(m_options), SPOStatusOptions)

        btn_obso.Visible = False
        DebutAttente()
        m_datasource = SPM_Core.Module1.rs_Requisition.getPOStatus(m_options)
        FinAttente(False)
        ' The order matters. InitDates reads received dates before traducDataset blanks them on
        ' detail rows. m_lastRequest is copied after translation, so local filtering finds
        ' dateFiltre, payed and the localized texts.
        InitDates()
        traducDataset()

        m_lastRequest = m_datasource.Copy()
        afficheSpread()
        m_isObsolete = False
    End Sub

    ''' <summary>
    ''' Column choices are copied into m_colonnes and applied at once, but stored only on save; the
    ''' change flag makes SaveDocument and closing ask first.
    ''' </summary>
    Private Sub CLB_Colonnes_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CLB_Colonnes.SelectedValueChanged
        saveClient(False) ' on ne save pas a la base de donnée, mais dans +ieurs variables
        setChangement()
    End Sub

    Private Sub InitErrorProvider()
        ErrorProvider1.SetError(tbx_CustomerCode, "")
        ErrorProvider1.SetError(tbx_Requisition, "")
    End Sub

    '//Verifient que les champs obligatoire de l'onglet quote sont remplis
    Private Function verifChampsObligatoires() As Boolean
        ' A customer is required. The error icons are cleared only when one is set.
        Dim valide As Boolean = True

        If m_options.idClient = 0 Then
            ErrorProvider1.SetIconAlignment(tbx_CustomerCode, ErrorIconAlignment.MiddleLeft)
            ErrorProvider1.SetError(tbx_CustomerCode, GetLocalStr("POStatus_InvalidCustomer"))
            valide = False
        End If
        If valide Then
            InitErrorProvider()
        End If

        ' Under VB string comparison this is true only when both the PO and the requisition are
        ' filled. It shows a warning but leaves valide unchanged, so the request still runs.
        If Not (m_options.PO = "" OrElse m_options.requisition = "") Then
            ErrorProvider1.SetIconAlignment(tbx_Requisition, ErrorIconAlignment.MiddleLeft)
            ErrorProvider1.SetError(tbx_Requisition, GetLocalStr("POStatus_OnlyOneMustBeSelected"))
        End If

        Return valide
    End Function

#End Region

    ''' <summary>
    ''' Puts the picker value straight into the filter before re-evaluating. The updateOptions call
    ''' inside setSpreadObsolete then sets dateDebut again from the checked state.
    ''' </summary>
    Private Sub dtp_debut_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        m_options.dateDebut = dtp_debut.Value
        setSpreadObsolete()
    End Sub

    ''' <summary>
    ''' Shows or hides the 16 optional columns from m_colonnes. The loading flag is raised while
    ''' this runs, so the afficheSpread call inside binds nothing. It is cleared on exit, which ends
    ''' the form's initial loading state after the first customer load.
    ''' </summary>
    Private Sub updateColsVisibility()
        m_chargementEnCours = True

        FPS_RESULT_Sheet1.Columns(Me.col_Item).Visible = m_colonnes.m_item
        FPS_RESULT_Sheet1.Columns(Me.col_Condition).Visible = m_colonnes.m_cond
        FPS_RESULT_Sheet1.Columns(Me.col_SerialNumber).Visible = m_colonnes.m_sn
        FPS_RESULT_Sheet1.Columns(Me.col_Currency).Visible = m_colonnes.m_currency
        FPS_RESULT_Sheet1.Columns(Me.col_UnitPrice).Visible = m_colonnes.m_unitPrice
        FPS_RESULT_Sheet1.Columns(Me.col_ExtendedSellPrice).Visible = m_colonnes.m_extSellPrice
        FPS_RESULT_Sheet1.Columns(Me.col_DNNumdoc).Visible = m_colonnes.m_DNNumdoc
        FPS_RESULT_Sheet1.Columns(Me.col_Invoice).Visible = m_colonnes.m_invoice
        FPS_RESULT_Sheet1.Columns(Me.col_paiementRcvd).Visible = m_colonnes.m_paiementRcvd
        FPS_RESULT_Sheet1.Columns(Me.col_HazMat).Visible = m_colonnes.m_hazMat
        FPS_RESULT_Sheet1.Columns(Me.col_Dropship).Visible = m_colonnes.m_dropShip
        FPS_RESULT_Sheet1.Columns(Me.col_FinalDestination).Visible = m_colonnes.m_finalDest
        FPS_RESULT_Sheet1.Columns(Me.col_Requisition).Visible = m_colonnes.m_requisition
        FPS_RESULT_Sheet1.Columns(Me.col_AeroPO).Visible = m_colonnes.m_PO
        FPS_RESULT_Sheet1.Columns(Me.col_SupplierCode).Visible = m_colonnes.m_SupplierCode
        FPS_RESULT_Sheet1.Columns(Me.col_ManufacturerCode).Visible = m_colonnes.m_ManufacturerCode
        afficheSpread()

        m_chargementEnCours = False
    End Sub

    ''' <summary>
    ''' Edits made while loading do not count as unsaved changes.
    ''' </summary>
    Private Sub setChangement()
        If Not m_chargementEnCours Then
            m_changement = True
        End If
    End Sub

    ''' <summary>
    ''' Reads the 16 check marks by position into m_colonnes, so their order must match the
    ''' Items.Add order in loadClient and the assignments in updateColsVisibility. With save true,
    ''' the choices are stored for the customer through webRequisition; in both cases the columns
    ''' are updated. Does nothing before a customer is loaded.
    ''' </summary>
    Private Sub saveClient(Optional ByVal save As Boolean = True)
        If Not m_colonnes Is Nothing Then
            m_colonnes.m_idTiers = m_options.idClient
            m_colonnes.m_item = CLB_Colonnes.GetItemChecked(0)
            m_colonnes.m_cond = CLB_Colonnes.GetItemChecked(1)
            m_colonnes.m_sn = CLB_Colonnes.GetItemChecked(2)
            m_colonnes.m_currency = CLB_Colonnes.GetItemChecked(3)
            m_colonnes.m_unitPrice = CLB_Colonnes.GetItemChecked(4)
            m_colonnes.m_extSellPrice = CLB_Colonnes.GetItemChecked(5)
            m_colonnes.m_DNNumdoc = CLB_Colonnes.GetItemChecked(6)
            m_colonnes.m_invoice = CLB_Colonnes.GetItemChecked(7)
            m_colonnes.m_paiementRcvd = CLB_Colonnes.GetItemChecked(8)
            m_colonnes.m_hazMat = CLB_Colonnes.GetItemChecked(9)
            m_colonnes.m_dropShip = CLB_Colonnes.GetItemChecked(10)
            m_colonnes.m_finalDest = CLB_Colonnes.GetItemChecked(11)
            m_colonnes.m_requisition = CLB_Colonnes.GetItemChecked(12)
            m_colonnes.m_PO = CLB_Colonnes.GetItemChecked(13)
            m_colonnes.m_SupplierCode = CLB_Colonnes.GetItemChecked(14)
            m_colonnes.m_ManufacturerCode = CLB_Colonnes.GetItemChecked(15)

            If save Then
                webRequisition.savePOStatusOptions(m_colonnes)
            End If

            updateColsVisibility()
        End If
    End Sub

    ''' <summary>
    ''' Sets the customer from outside, or after a requisition or PO lookup. The loading flag keeps
    ''' these box changes from counting as edits. Recording the code in m_custWhenReqFilled stops
    ''' loadClient from clearing the requisition and PO boxes. The customer-code lost-focus handler
    ''' then hands the code to the search helper.
    ''' </summary>
    Public Sub setClient(ByVal idclient As Integer, ByVal code As String, ByVal name As String)
        Me.m_chargementEnCours = True
        Me.tbx_CustomerCode.Text = code
        Me.tbx_CustomerName.Text = name
        Me.m_options.idClient = idclient
        Me.m_custWhenReqFilled = Me.tbx_CustomerCode.Text
        Me.m_chargementEnCours = False
        tbx_CustomerCode_LostFocus(Nothing, Nothing)
    End Sub

    Private Sub setTitle(ByVal idTiers As Integer)
        Dim strCode As Object
        m_interfaceCache.SearchId(idTiers, strCode)

        Me.Text = "PO Status -- " & strCode
    End Sub

    ''' <summary>
    ''' Loads the customer's column choices and fills the column list in the fixed order that
    ''' saveClient reads back. The options are fetched for m_options.idClient, which onTiersChange
    ''' sets to the same id just before this call.
    ''' </summary>
    Private Sub loadClient(ByVal idClient As Integer)
        DebutAttente()

        m_colonnes = webRequisition.loadPOStatusOptions(m_options.idClient)
        Me.CLB_Colonnes.Items.Clear()
        Me.CLB_Colonnes.Items.Add(GetLocalStr("POStatus_Item"), m_colonnes.m_item)
        Me.CLB_Colonnes.Items.Add(GetLocalStr("POStatus_Condition"), m_colonnes.m_cond)
        Me.CLB_Colonnes.Items.Add(GetLocalStr("POStatus_SerialNumber"), m_colonnes.m_sn)
        Me.CLB_Colonnes.Items.Add(GetLocalStr("POStatus_Currency"), m_colonnes.m_currency)
        Me.CLB_Colonnes.Items.Add(GetLocalStr("POStatus_UnitPrice"), m_colonnes.m_unitPrice)
        Me.CLB_Colonnes.Items.Add(GetLocalStr("POStatus_ExtSellPrice"), m_colonnes.m_extSellPrice)
        Me.CLB_Colonnes.Items.Add(GetLocalStr("POStatus_DNNumdoc"), m_colonnes.m_DNNumdoc)
        Me.CLB_Colonnes.Items.Add(GetLocalStr("POStatus_Invoice"), m_colonnes.m_invoice)
        Me.CLB_Colonnes.Items.Add(GetLocalStr("POStatus_paiementRcvd"), m_colonnes.m_paiementRcvd)
        Me.CLB_Colonnes.Items.Add(GetLocalStr("POStatus_HazMat"), m_colonnes.m_hazMat)
        Me.CLB_Colonnes.Items.Add(GetLocalStr("POStatus_DropShip"), m_colonnes.m_dropShip)
        Me.CLB_Colonnes.Items.Add(GetLocalStr("POStatus_FinalDest"), m_colonnes.m_finalDest)
        Me.CLB_Colonnes.Items.Add(GetLocalStr("POStatus_Requisition"), m_colonnes.m_requisition)
        Me.CLB_Colonnes.Items.Add(GetLocalStr("POStatus_PO"), m_colonnes.m_PO)
        Me.CLB_Colonnes.Items.Add(GetLocalStr("POStatus_SupplierCode"), m_colonnes.m_SupplierCode)
        Me.CLB_Colonnes.Items.Add(GetLocalStr("POStatus_ManufacturerCode"), m_colonnes.m_ManufacturerCode)

        updateColsVisibility()
        setTitle(idClient)

        ' A requisition or PO typed for another customer no longer applies, so both boxes are
        ' cleared.
        If m_custWhenReqFilled <> Me.tbx_CustomerCode.Text Then
            clearRequisitionsTbx()
        End If

        ' Forced, because the shown rows belong to the previous customer and the obsolescence test
        ' does not compare customers.
        setSpreadObsolete(True)

        FinAttente(False)
    End Sub

    '//Procedure qui s'occupe de l'affichage du client lorsque la valeur du combo_client est modifiée
    Private Sub tbx_CustomerCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tbx_CustomerCode.KeyDown
        If e.KeyCode = Keys.Down Then
            m_interfaceCache.onKeyDownPressed(tbx_CustomerCode.Text, tbx_CustomerName.Text, CCacheTiers.ChampsRecherche.byCode, Me.PointToScreen(Me.m_tbx_CustomerCodeLocation))
        End If

    End Sub

    '//Procedure qui s'occupe de l'affichage du client lorsque la valeur du combo_client est modifiée
    Private Sub tbx_CustomerName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tbx_CustomerName.KeyDown
        If e.KeyCode = Keys.Down Then
            e.Handled = True
            m_interfaceCache.onKeyDownPressed(tbx_CustomerCode.Text, tbx_CustomerName.Text, CCacheTiers.ChampsRecherche.byName, Me.PointToScreen(Me.m_tbx_CustomerNameLocation))
        End If

    End Sub

    ''' <summary>
    ''' Cancelling the dialog exports nothing. BothCustomOnly writes the custom header text, so the
    ''' localized column titles go into the file.
    ''' </summary>
    Private Sub BTN_EXPORTEXCEL_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTN_EXPORTEXCEL.Click
        Dim ofd As New SaveFileDialog
        ofd.Filter = "Excel files (*.xls)|*.xls"

        If Not ofd.ShowDialog() = Windows.Forms.DialogResult.OK Then Exit Sub

        Dim filename As String = ofd.FileName
        FPS_RESULT.SaveExcel(filename, FarPoint.Win.Spread.Model.IncludeHeaders.BothCustomOnly)

        MessageBox.Show(ressource.GetString("Various_ExportComplete"), ressource.GetString("Title_ExcelExport"), MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

#Region "Interface MDI"

    Public ReadOnly Property CanBeCancel() As Object
        Get
            Return False
        End Get
    End Property
    Public ReadOnly Property CanBePrint() As Object Implements I_MdiDocument.CanBePrint
        Get
            Return True
        End Get
    End Property


    Public ReadOnly Property CanBeRefresh() As Object Implements I_MdiDocument.CanBeRefresh
        Get
            Return True
        End Get
    End Property

    Public Sub CancelDocument() Implements I_MdiDocument.CancelDocument
        Me.Close()
    End Sub

    Public Sub CloseDocument() Implements I_MdiDocument.CloseDocument
        Me.Close()
    End Sub

    Public ReadOnly Property MenuEnable() As Object Implements I_MdiDocument.MenuEnable
        Get
            Return True
        End Get
    End Property

    Public Sub PrintDocument() Implements I_MdiDocument.PrintDocument

    End Sub

    ''' <summary>
    ''' Refreshing reruns the request with the current filter, customer check included.
    ''' </summary>
    Public Sub RefreshDocument() Implements I_MdiDocument.RefreshDocument
        BTN_EXECUTEREQUEST_Click(Nothing, Nothing)
    End Sub

    Public Sub SaveDocument() Implements I_MdiDocument.SaveDocument

        ' Only Yes stores the choices and clears the flag. No and Cancel keep the flag, so closing
        ' asks again.
        If m_changement Then
            If MessageBox.Show(ressource.GetString("Question_Save"), GetLocalStr("Title_POStatus"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                saveClient()
                m_changement = False
            End If
        End If

    End Sub

#End Region

    ''' <summary>
    ''' With unsaved column choices: Yes saves and closes, No closes without saving, and Cancel
    ''' keeps the form open. DialogResult records which one, starting at No.
    ''' </summary>
    Private Sub FRM_POStatus_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim reponse As DialogResult
        If m_changement Then
            Me.DialogResult = Windows.Forms.DialogResult.No
            reponse = MessageBox.Show(ressource.GetString("Question_SaveBeforeClosing"), ressource.GetString("Title_POStatus"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If reponse = Windows.Forms.DialogResult.Yes Then
                saveClient()
                Me.DialogResult = Windows.Forms.DialogResult.Yes
            ElseIf reponse = Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
                Me.DialogResult = Windows.Forms.DialogResult.Abort
            End If
        End If

    End Sub

    Private Sub chb_Delivered_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        setSpreadObsolete()
    End Sub
    Private Sub chb_NotDelivered_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        setSpreadObsolete()
    End Sub

    Private Sub chb_status_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chb_status.CheckedChanged
        setSpreadObsolete()
    End Sub

    ''' <summary>
    ''' Runs on every keystroke. Typing more characters at the end narrows the filter and applies it
    ''' locally at once; deleting characters widens it and tints the grid.
    ''' </summary>
    Private Sub tbx_PartNumber_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbx_PartNumber.TextChanged
        setSpreadObsolete()
    End Sub

    Private Sub tbx_SN_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbx_SN.TextChanged
        setSpreadObsolete()
    End Sub

    Private Sub tbx_CustomerCode_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbx_CustomerCode.DoubleClick
        m_interfaceCache.onDoubleClic(tbx_CustomerCode.Text, tbx_CustomerName.Text, CCacheTiers.ChampsRecherche.byCode, Me.PointToScreen(Me.m_tbx_CustomerCodeLocation))
    End Sub
    Private Sub tbx_CustomerName_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbx_CustomerName.DoubleClick
        m_interfaceCache.onDoubleClic(tbx_CustomerCode.Text, tbx_CustomerName.Text, CCacheTiers.ChampsRecherche.byName, Me.PointToScreen(Me.m_tbx_CustomerNameLocation))
    End Sub

    ''' <summary>
    ''' Sets only the text; the customer lookup happens when the box loses focus or Enter is
    ''' pressed.
    ''' </summary>
    Public Sub setReq(ByVal reqNumdoc As String)
        tbx_Requisition.Text = reqNumdoc
    End Sub

    ''' <summary>
    ''' Nothing happens if the text matches what it was when the box got focus. Otherwise the grid
    ''' is forced obsolete, even when the box was emptied, and the requisition's customer is looked
    ''' up; the PO box is cleared whatever the result. When a customer is found it is set, and the
    ''' requisition and customer become the new baselines, so a repeated Enter returns at once.
    ''' </summary>
    Private Sub tbx_Requisition_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbx_Requisition.LostFocus
        If tbx_Requisition.Text = m_OldReq Then
            Exit Sub
        End If

        setSpreadObsolete(True)

        If m_chargementEnCours OrElse tbx_Requisition.Text = "" Then Exit Sub

        Dim ds As DataSet = webRequisition.getClientFromSelectedReq(tbx_Requisition.Text)

        tbx_PO.Text = ""

        If ds.Tables(0).Rows.Count = 0 Then Exit Sub


        setClient(CInt(ds.Tables(0).Rows(0).Item("idtiers")), CStr(ds.Tables(0).Rows(0).Item("code")), CStr(ds.Tables(0).Rows(0).Item("nom")))
        setSpreadObsolete(True)

        m_custWhenReqFilled = tbx_CustomerCode.Text
        m_OldReq = tbx_Requisition.Text
    End Sub

    ''' <summary>
    ''' Mirrors the requisition handler for a PO number, except that the grid is forced obsolete
    ''' only after a customer is found. An empty box returns before any lookup.
    ''' </summary>
    Private Sub tbx_PO_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbx_PO.LostFocus
        If tbx_PO.Text = m_OldPo Then
            Exit Sub
        End If

        If m_chargementEnCours OrElse tbx_PO.Text = "" Then Exit Sub

        Dim ds As DataSet = webRequisition.getClientFromSelectedCustomerPO(tbx_PO.Text)

        tbx_Requisition.Text = ""

        If ds.Tables(0).Rows.Count = 0 Then Exit Sub


        setClient(CInt(ds.Tables(0).Rows(0).Item("idtiers")), CStr(ds.Tables(0).Rows(0).Item("code")), CStr(ds.Tables(0).Rows(0).Item("nom")))
        setSpreadObsolete(True)

        m_custWhenReqFilled = tbx_CustomerCode.Text
        m_OldPo = tbx_PO.Text
    End Sub

    ''' <summary>
    ''' Enter re-evaluates only when the value differs from the focus-time baseline. The baseline is
    ''' updated before focus moves to the form, so the lost-focus handler that follows finds no
    ''' change and does not re-evaluate a second time.
    ''' </summary>
    Private Sub dtp_debut_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtp_debut.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            e.Handled = True
            'on vérifi que le changement n'est pas un faux décclanchement
            If dtp_debut.Value = m_OldDateDebut Then Exit Sub

            m_OldDateDebut = dtp_debut.Value
            setSpreadObsolete()
            Me.Focus()
        End If
    End Sub

    Private Sub dtp_Fin_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtp_Fin.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            e.Handled = True
            'on vérifi que le changement n'est pas un faux décclanchement
            If m_OldDateFin = dtp_Fin.Value Then Exit Sub

            m_OldDateFin = dtp_Fin.Value
            setSpreadObsolete()
            Me.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter re-evaluates and moves focus away; TextChanged has already re-evaluated at each
    ''' keystroke.
    ''' </summary>
    Private Sub tbx_SN_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbx_SN.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            e.Handled = True
            setSpreadObsolete()
            Me.Focus()
        End If
    End Sub

    Private Sub tbx_PartNumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbx_PartNumber.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            e.Handled = True
            setSpreadObsolete()
            Me.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Compares with the value held when the picker got focus. The baseline is updated only by the
    ''' next Enter event, not here.
    ''' </summary>
    Private Sub dtp_debut_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtp_debut.LostFocus
        'on vérifi que le changement n'est pas un faux décclanchement
        If dtp_debut.Value = m_OldDateDebut Then Exit Sub

        setSpreadObsolete()
        Me.Focus()
    End Sub

    Private Sub dtp_Fin_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtp_Fin.LostFocus
        'on vérifi que le changement n'est pas un faux décclanchement
        If m_OldDateFin = dtp_Fin.Value Then Exit Sub

        setSpreadObsolete()
        Me.Focus()
    End Sub

    Private Sub tbx_CustomerCode_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbx_CustomerCode.LostFocus
        m_interfaceCache.onLostFocus(tbx_CustomerCode.Text, tbx_CustomerName.Text, CCacheTiers.ChampsRecherche.byCode)
    End Sub
    Private Sub tbx_CustomerName_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbx_CustomerName.LostFocus
        m_interfaceCache.onLostFocus(tbx_CustomerCode.Text, tbx_CustomerName.Text, CCacheTiers.ChampsRecherche.byName)
    End Sub

    ''' <summary>
    ''' Enter runs the lost-focus logic without leaving the box.
    ''' </summary>
    Private Sub tbx_Requisition_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbx_Requisition.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            e.Handled = True
            tbx_Requisition_LostFocus(sender, New System.EventArgs)
        End If
    End Sub

    Private Sub tbx_PO_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbx_PO.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            e.Handled = True
            tbx_PO_LostFocus(sender, New System.EventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Both customer boxes report focus to the helper along with their current texts.
    ''' </summary>
    Private Sub tbx_CustomerName_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbx_CustomerName.Enter, tbx_CustomerCode.Enter
        m_interfaceCache.onGetFocus(tbx_CustomerCode.Text, tbx_CustomerName.Text)
    End Sub

    ''' <summary>
    ''' Focus-time baseline for the lost-focus comparison; the PO box and both pickers keep theirs
    ''' the same way.
    ''' </summary>
    Private Sub tbx_Requisition_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbx_Requisition.Enter
        m_OldReq = tbx_Requisition.Text
    End Sub

    Private Sub tbx_PO_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbx_PO.Enter
        m_OldPo = tbx_PO.Text
    End Sub

    Private Sub dtp_debut_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtp_debut.Enter
        m_OldDateDebut = dtp_debut.Value
    End Sub

    Private Sub dtp_Fin_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtp_Fin.Enter
        m_OldDateFin = dtp_Fin.Value
    End Sub

    Private Sub dtp_debut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtp_debut.Click

    End Sub

    Private Sub dtp_Fin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtp_Fin.Click

    End Sub

    Private Sub grp_other_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles grp_other.Enter

    End Sub

    ''' <summary>
    ''' While not-fully-paid is checked, the not-fully-invoiced box is disabled, but its checked
    ''' state still goes into the filter through updateOptions.
    ''' </summary>
    Private Sub chb_payed_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chb_payed.CheckedChanged
        chb_invoced.Enabled = Not chb_payed.Checked
        setSpreadObsolete()
    End Sub

    Private Sub chb_invoced_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chb_invoced.CheckedChanged
        setSpreadObsolete()
    End Sub

    ''' <summary>
    ''' Returns a row's document number, taking it from the rows above when the row's own cell is
    ''' empty. The walk reads each row's cell upward until it finds text or passes the top row. It
    ''' also stops when, after passing a row with a PO #, it reaches another row with a PO #.
    ''' Example: header row 0 holds R1 and rows 1 and 2 are empty; starting at row 2 it reads rows
    ''' 2, 1 and 0 and returns R1.
    ''' </summary>
    Private Function getNumdoc(ByVal colonne As Integer, ByVal idLigneSpread As Integer) As String
        Dim val As String = ""
        Dim ligne As Integer

        ligne = idLigneSpread

        If FPS_RESULT_Sheet1.Cells(ligne, colonne).Value <> "" Then
            Return CStr(FPS_RESULT_Sheet1.Cells(ligne, colonne).Value)
        Else
            Dim createurTrouve As Boolean = False
            While val = "" And Not (FPS_RESULT_Sheet1.Cells(ligne, col_PONumber).Value <> "" And createurTrouve) And ligne >= 0
                If FPS_RESULT_Sheet1.Cells(ligne, col_PONumber).Value <> "" Then
                    createurTrouve = True
                End If
                val = FPS_RESULT_Sheet1.Cells(ligne, colonne).Value
                ligne -= 1
                If ligne = -1 Then Exit While
            End While
            Return val
        End If
    End Function

    ''' <summary>
    ''' Looks up the requisition id by its number, doubling any single quotes inside the SQL
    ''' literal, and opens it as a child of the same MDI parent. The menu item is enabled only when
    ''' getNumdoc finds a number for the clicked row.
    ''' </summary>
    Private Sub CTXMNU_Open_Req_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxmnu_open_req.Click
        Dim FRM As New FRM_REQUISITION
        Dim numdoc As String = getNumdoc(col_Requisition, FPS_RESULT_Sheet1.ActiveRowIndex)

        Dim ds As DataSet = webFreeRequest.ExecuteRequest("select idcmdclient from cmdclient where numdoc = '" & Replace(numdoc, "'", "''") & "'")

        FRM.IDRequisition = CInt(ds.Tables(0).Rows(0).Item("idcmdclient"))

        FRM.MdiParent = MdiParent

        FRM.open()

    End Sub

    ''' <summary>
    ''' Same lookup for the supplier order, which opens in Modification mode.
    ''' </summary>
    Private Sub CTXMNU_Open_PO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxmnu_open_PO.Click
        Dim FRM As FRM_PO
        Dim numdoc As String = getNumdoc(col_AeroPO, FPS_RESULT_Sheet1.ActiveRowIndex)

        Dim ds As DataSet = webFreeRequest.ExecuteRequest("select idcmdfour from cmdfour where numdoc = '" & Replace(numdoc, "'", "''") & "'")

        FRM = New FRM_PO(SPM_Core.Module1.ModeOuverture.Modification, CInt(ds.Tables(0).Rows(0).Item("idcmdfour")))

        FRM.MdiParent = MdiParent

        FRM.open()
    End Sub

    ''' <summary>
    ''' Part numbers are looked up in ref by pn.
    ''' </summary>
    Private Sub CTXMNU_Open_PN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxmnu_open_PN.Click
        Dim FRM As New FRM_PN
        Dim numdoc As String = getNumdoc(col_PartNumber, FPS_RESULT_Sheet1.ActiveRowIndex)

        Dim ds As DataSet = webFreeRequest.ExecuteRequest("select idref from ref where pn = '" & Replace(numdoc, "'", "''") & "'")

        FRM.IDPN = CInt(ds.Tables(0).Rows(0).Item("idref"))

        FRM.MdiParent = MdiParent

        FRM.open()
    End Sub

    ''' <summary>
    ''' Reads only the active row's own invoice cell, with no upward search, just as the enable test
    ''' in FPS_RESULT_CellClick does.
    ''' </summary>
    Private Sub ctxmnu_open_Invoice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxmnu_open_Invoice.Click
        Dim FRM As New frm_customerInvoice
        Dim numdoc As String = FPS_RESULT_Sheet1.Cells(FPS_RESULT_Sheet1.ActiveRowIndex, col_Invoice).Value

        Dim ds As DataSet = webFreeRequest.ExecuteRequest("select idfacture from facture where numdoc = '" & Replace(numdoc, "'", "''") & "'")

        FRM.IDFacture = CInt(ds.Tables(0).Rows(0).Item("idfacture"))

        FRM.MdiParent = MdiParent

        FRM.open()
    End Sub

    ''' <summary>
    ''' Enables each open item from the data of the clicked row, within what
    ''' initModeOuverture sets from the user's rights.
    ''' </summary>
    Private Sub FPS_RESULT_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_RESULT.CellClick
        ' The clicked row becomes active before the menu reads it, and the selection is widened to
        ' the whole row.
        FPS_RESULT_Sheet1.ActiveRowIndex = e.Row
        FPS_RESULT_SelectionChanged(Nothing, Nothing)
        ' getNumdoc searches upward for requisition, PO and part number, so a detail row inherits
        ' its header's numbers; the invoice test reads only this row's cell.
        initModeOuverture()
        ctxmnu_open_req.Enabled = ctxmnu_open_req.Enabled AndAlso Not getNumdoc(col_Requisition, e.Row) = ""
        ctxmnu_open_PO.Enabled = ctxmnu_open_PO.Enabled AndAlso Not getNumdoc(col_AeroPO, e.Row) = ""
        ctxmnu_open_PN.Enabled = ctxmnu_open_PN.Enabled AndAlso Not getNumdoc(col_PartNumber, e.Row) = ""
        ctxmnu_open_Invoice.Enabled = ctxmnu_open_Invoice.Enabled AndAlso FPS_RESULT_Sheet1.Cells(e.Row, col_Invoice).Value <> ""
    End Sub

    Private Sub afficheIcones()
        Module1.AjouteIcones(CTXMNU_OPEN, MenuExtender1)
    End Sub

    ''' <summary>
    ''' Replaces any selection with the active row across all columns, given as -1 for both the
    ''' column and the column count.
    ''' </summary>
    Private Sub FPS_RESULT_SelectionChanged(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.SelectionChangedEventArgs) Handles FPS_RESULT.SelectionChanged
        FPS_RESULT_Sheet1.ClearSelection()
        FPS_RESULT_Sheet1.AddSelection(FPS_RESULT_Sheet1.ActiveRowIndex, -1, 1, -1)
    End Sub


End Class
