Imports System.Web.Services.Protocols.SoapException
Imports FarPoint.Win.Spread

Public Class FRM_FreeRequest

#Region "Attributes"

    ' Variables privates pour les critères
    Private IDEffectivite As Integer
    ''' <summary>
    ''' Customer ID, filled only by FRM_LISTE_CLIENT_Closing and read only by the PN sold query.
    ''' That query appends it to its WHERE clause whatever its value. It keeps its default 0 until a
    ''' customer list closes with a selection.
    ''' </summary>
    Private IDClient As Integer
    ''' <summary>
    ''' Manufacturer ID, set by FRM_LISTE_FOURNISSEUR_Closing. The PN sold query compares it with
    ''' REF.IDFABRICANT only when it is non-zero, so the default 0 means no manufacturer filter.
    ''' </summary>
    Private IDFournisseur As Integer

    ' Fenêtres enfants
    Private FenetresEnfants As New ArrayList

    ' Constantes pour les indices de colonnes du spread de résultat
    ' Sold Part Numbers
    Private FPS_COL_REQUEST_PNSOLD_PN As Integer = 0
    ''' <summary>
    ''' Column indexes for the PN sold grid, zero-based and in display order. In MiseEnFormeSpread
    ''' each index addresses one SpreadColumn slot, and that column's Champs names the alias the PN
    ''' sold query returns: PN, DESCRIPTION, QTE, UOM, PRIX or DEVISE.
    ''' </summary>
    Private FPS_COL_REQUEST_PNSOLD_DESCRIPTION As Integer = 1
    Private FPS_COL_REQUEST_PNSOLD_QTY As Integer = 2
    Private FPS_COL_REQUEST_PNSOLD_UOM As Integer = 3
    Private FPS_COL_REQUEST_PNSOLD_PRICE As Integer = 4
    ''' <summary>
    ''' The last index of each group also serves as the ReDim bound in MiseEnFormeSpread, so the
    ''' array gets one more slot than this value: 5 here gives six columns. A column added after it
    ''' needs that ReDim to use the new last constant.
    ''' </summary>
    Private FPS_COL_REQUEST_PNSOLD_CURRENCY As Integer = 5
    ' PO To Close
    Private FPS_COL_REQUEST_POTOCLOSE_NUMDOC As Integer = 0
    ''' <summary>
    ''' PO to close layout. The main query selects CLIENT as an empty string, and the merge with a
    ''' second query fills it afterwards, so this column must stay bound to the CLIENT alias.
    ''' </summary>
    Private FPS_COL_REQUEST_POTOCLOSE_VENDOR As Integer = 1
    Private FPS_COL_REQUEST_POTOCLOSE_PRIORITY As Integer = 2
    Private FPS_COL_REQUEST_POTOCLOSE_STATUS As Integer = 3
    Private FPS_COL_REQUEST_POTOCLOSE_TOCLOSEBEFORE As Integer = 4
    Private FPS_COL_REQUEST_POTOCLOSE_CUSTOMER As Integer = 5
    ' PO To Acknowledge
    Private FPS_COL_REQUEST_PONOTACK_NUMDOC As Integer = 0
    ''' <summary>
    ''' The PO not acknowledged query returns exactly NUMDOC, FOUR, CRITICITE and STATUT, so this
    ''' layout has four columns, indexes 0 to 3.
    ''' </summary>
    Private FPS_COL_REQUEST_PONOTACK_VENDOR As Integer = 1
    Private FPS_COL_REQUEST_PONOTACK_PRIORITY As Integer = 2
    Private FPS_COL_REQUEST_PONOTACK_STATUS As Integer = 3
    ' PO Issued But Not Received
    Private FPS_COL_REQUEST_PONOTRECEIVED_NUMDOC As Integer = 0
    ''' <summary>
    ''' PO not received layout. REQUISITION holds the linked sales order number. CUSTOMER holds the
    ''' customer, or the receiving store for lines with no sales line, as chosen by a CASE in the
    ''' query.
    ''' </summary>
    Private FPS_COL_REQUEST_PONOTRECEIVED_VENDOR As Integer = 1
    Private FPS_COL_REQUEST_PONOTRECEIVED_PRIORITY As Integer = 2
    Private FPS_COL_REQUEST_PONOTRECEIVED_STATUS As Integer = 3
    Private FPS_COL_REQUEST_PONOTRECEIVED_REQUISITION As Integer = 4
    Private FPS_COL_REQUEST_PONOTRECEIVED_CUSTOMER As Integer = 5
    ' Part Number With Expire Date
    Private FPS_COL_REQUEST_PNWITHEXPDATE_PN As Integer = 0
    ''' <summary>
    ''' Expiry-date layout. The order here is the grid's, not the query's: the query selects DEPOT
    ''' after DATEPEREMPTION, yet the store sits at index 4 here. Each column names its field
    ''' through Champs.
    ''' </summary>
    Private FPS_COL_REQUEST_PNWITHEXPDATE_DESCRIPTION As Integer = 1
    Private FPS_COL_REQUEST_PNWITHEXPDATE_QTY As Integer = 2
    Private FPS_COL_REQUEST_PNWITHEXPDATE_UOM As Integer = 3
    Private FPS_COL_REQUEST_PNWITHEXPDATE_STORE As Integer = 4
    Private FPS_COL_REQUEST_PNWITHEXPDATE_SN As Integer = 5
    Private FPS_COL_REQUEST_PNWITHEXPDATE_BN As Integer = 6
    Private FPS_COL_REQUEST_PNWITHEXPDATE_EXPDATE As Integer = 7
    ''' <summary>
    ''' Highest index of the expiry layout and its ReDim bound: 8 gives nine columns.
    ''' </summary>
    Private FPS_COL_REQUEST_PNWITHEXPDATE_LOCATION As Integer = 8
    ' Free Locations
    Private FPS_COL_REQUEST_FREELOCATION_LOCATION As Integer = 0
    ''' <summary>
    ''' The free location layout shows the location first, while the query selects PN first. These
    ''' indexes set the grid order; each column's Champs names its field.
    ''' </summary>
    Private FPS_COL_REQUEST_FREELOCATION_STORE As Integer = 1
    Private FPS_COL_REQUEST_FREELOCATION_PN As Integer = 2
    Private FPS_COL_REQUEST_FREELOCATION_DESCRIPTION As Integer = 3
    ' Deliveries Notes
    Private FPS_COL_REQUEST_DELIVERYNOTE_AWB As Integer = 0
    ''' <summary>
    ''' Delivery note layout. CUSTOMS shows the EX1EUR1 field of EXP, and CUSTOMSDATE shows
    ''' DATEDOCDOUANE.
    ''' </summary>
    Private FPS_COL_REQUEST_DELIVERYNOTE_NUMDOC As Integer = 1
    Private FPS_COL_REQUEST_DELIVERYNOTE_CUSTOMER As Integer = 2
    Private FPS_COL_REQUEST_DELIVERYNOTE_CUSTOMERREF As Integer = 3
    Private FPS_COL_REQUEST_DELIVERYNOTE_CUSTOMS As Integer = 4
    Private FPS_COL_REQUEST_DELIVERYNOTE_CUSTOMSDATE As Integer = 5
    ' Requisitions
    Private FPS_COL_REQUEST_REQUISITION_DATE As Integer = 0
    ''' <summary>
    ''' Requisition layout. Both currency columns, 6 and 8, read the same DEVISE alias, which the
    ''' query fills with the text of the currency combo, so both show the same label on every row.
    ''' </summary>
    Private FPS_COL_REQUEST_REQUISITION_NUMDOC As Integer = 1
    Private FPS_COL_REQUEST_REQUISITION_CUSTOMER As Integer = 2
    Private FPS_COL_REQUEST_REQUISITION_CUSTOMERREF As Integer = 3
    Private FPS_COL_REQUEST_REQUISITION_STATUS As Integer = 4
    Private FPS_COL_REQUEST_REQUISITION_PURCHASEAMOUNT As Integer = 5
    Private FPS_COL_REQUEST_REQUISITION_PURCHASEAMOUNT_CURRENCY As Integer = 6
    Private FPS_COL_REQUEST_REQUISITION_SALEAMOUNT As Integer = 7
    Private FPS_COL_REQUEST_REQUISITION_SALEAMOUNT_CURRENCY As Integer = 8
    ' Restocking
    Private FPS_COL_REQUEST_RESTOCKING_PN As Integer = 0
    ''' <summary>
    ''' Restocking layout, 13 columns (ReDim bound 12). PROCQTY shows STOCK.QTEREAPPRO and
    ''' PURCHASEUOM shows the catalogue price unit UOMA. PRICE and CURRENCY may hold the text TBA.
    ''' The query's DEPOT value has no column in this layout.
    ''' </summary>
    Private FPS_COL_REQUEST_RESTOCKING_DESCRIPTION As Integer = 1
    Private FPS_COL_REQUEST_RESTOCKING_STOCKQTY As Integer = 2
    Private FPS_COL_REQUEST_RESTOCKING_MINQTY As Integer = 3
    Private FPS_COL_REQUEST_RESTOCKING_MAXQTY As Integer = 4
    Private FPS_COL_REQUEST_RESTOCKING_PROCQTY As Integer = 5
    Private FPS_COL_REQUEST_RESTOCKING_UOM As Integer = 6
    Private FPS_COL_REQUEST_RESTOCKING_VENDOR As Integer = 7
    Private FPS_COL_REQUEST_RESTOCKING_PURCHASEUOM As Integer = 8
    Private FPS_COL_REQUEST_RESTOCKING_COND As Integer = 9
    Private FPS_COL_REQUEST_RESTOCKING_PRICE As Integer = 10
    Private FPS_COL_REQUEST_RESTOCKING_CURRENCY As Integer = 11
    Private FPS_COL_REQUEST_RESTOCKING_PRICEDATE As Integer = 12

#End Region

#Region "Constructors"

    ''' <summary>
    ''' InitializeComponent must run first because it creates every control that Load, the list
    ''' pickers and the queries read, such as CBX_OUTLET, TAB_REQUEST and FPS_RESULT.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

#Region "MdiChild Form Events"

    Private Sub FRM_FreeRequest_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated

    End Sub

    ''' <summary>
    ''' Setup runs in this order: form style, menu extender, date formats, export item, context
    ''' menu, then the combos. The combos are filled here and nowhere else, so CBX_OUTLET and
    ''' CBX_CURRENCY hold data before the first Execute click pastes their SelectedValue into SQL.
    ''' </summary>
    Private Sub FRM_FreeRequest_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        ' Mise en forme générale
        InitStyle(Me)
        ' MenuExtender1 is prepared here, before AjouteMenuItemExportFichierExcel attaches the
        ' Excel export entry to it.
        InitMenuExtender(MenuExtender1)
        ' Gives the From/To pickers the custom format used by the grid's date cells.
        InitFormatDateHeure_DTP_Date()
        AjouteMenuItemExportFichierExcel()
        ' Applies the shared menu formatting to CTXMNU_REQUEST.
        MiseEnFormeMenu(CTXMNU_REQUEST)

        ' Initialisation des combos
        InitCombos()

    End Sub

    ''' <summary>
    ''' Closes every list window this form opened before letting itself close. Closing a child also
    ''' fires its FRM_LISTE_*_Closing handler, so a selection still pending in a list is copied into
    ''' the criteria. If a child ends with DialogResult Abort, this form cancels its own close and
    ''' passes Abort up through its DialogResult. Children closed before that point stay closed; the
    ''' rest stay open.
    ''' </summary>
    Private Sub FRM_FreeRequest_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
    Handles Me.Closing

        ' FenetresEnfants is an untyped ArrayList, so each item is handled as a Form.
        Dim ChildForm As Form

        ' Fermeture des fenêtres enfants
        For Each ChildForm In FenetresEnfants
            ChildForm.Activate()
            ChildForm.Close()
            ' The check runs after Close returns, so it sees the DialogResult the child set while
            ' closing. Abort is the child's way of refusing to close.
            If ChildForm.DialogResult = Windows.Forms.DialogResult.Abort Then
                e.Cancel = True
                Me.DialogResult = Windows.Forms.DialogResult.Abort
                ' Exit Sub stops at the first refusing child: later children are neither activated
                ' nor closed, and this form is not reactivated.
                Exit Sub
            End If
        Next

        ' Reached only when no child aborted. It brings this form back to the front after each
        ' child has taken focus in turn.
        Me.Activate()

    End Sub

#End Region

#Region "Buttons eLick Events"

    ''' <summary>
    ''' Runs the free request chosen by the active tab and its checked radio button.
    ''' MiseEnFormeSpread first builds the grid layout from the same tab and radio. The SQL text is
    ''' then built from the criteria controls and fields and sent to webFreeRequest.ExecuteRequest.
    ''' The result is post-processed (status labels translated, customers merged for PO to close)
    ''' and bound to FPS_RESULT_Sheet1. Layout and query must agree: each column's Champs has to
    ''' name an alias the query returns.
    ''' </summary>
    Private Sub BTN_EXECUTE_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTN_EXECUTE.Click

        ' Assigned only by a branch that runs a query. If no branch runs, it stays Nothing, and
        ' Nothing is what gets bound to the sheet.
        Dim dat As DataSet

        ' Paired with the FinAttente(False) call after the binding; everything in between runs
        ' while the waiting state is shown.
        DebutAttente()

        ' Mise en forme du spread
        MiseEnFormeSpread()

        ' Création de la requete
        Dim request As String

        ' Exécution de la requête Free Request correspondant à l'onglet actif
        Select Case TAB_REQUEST.SelectedTab.Name
            ' Onglet Sales
            Case "TAB_SALES"
                ' Exécution de la requête correspondant au choix de l'utilistateur
                If RDB_REQUISITION.Checked = True Then
                    ' Requisitions of the outlet with two totals. For each joined row, the
                    ' purchase part uses the supplier order line when no receipt line exists
                    ' (ordered QTE × PRIXUNIT at the order date), and the receipt line otherwise
                    ' (received QTE × PRIX at the receipt date). Both pass 1 as ConversionDevise's
                    ' target. For example, 3 ordered at 10 adds 30, and once 2 are received at 12
                    ' it adds 24 instead. The sale part converts QTE × PRIXUNITV to the combo's
                    ' IDDEVISE. The selection flags are grouped, then tested in HAVING together
                    ' with the site.
                    request = "SELECT CMDCLIENT.DATECMD, " & _
                              "CMDCLIENT.NUMDOC, " & _
                              "CMDCLIENT.REFCLIENT, " & _
                              "TIERS.CODE + ' - ' + TIERS.NOM AS CLIENT, " & _
                              "STATUT.LIBELLE AS STATUT, " & _
                              "SUM(CASE WHEN LGNE.IDLGNE IS NULL THEN ISNULL(LGNCMDFOUR.QTE, 0) * " & _
                              "dbo.ConversionDevise(LGNCMDFOUR.PRIXUNIT, LGNCMDFOUR.IDDEVISE, 1, " & _
                              "CONVERT(VARCHAR, CMDFOUR.DATECMD, 101), 0) " & _
                              "ELSE ISNULL(LGNE.QTE, 0) * dbo.ConversionDevise(LGNE.PRIX, LGNE.IDDEVISE, 1, " & _
                              "CONVERT(VARCHAR, RECE.DATERECE, 101), 0) END ) AS MONTANTACHAT, " & _
                              "SUM(ISNULL(LGNCMDCLIENT.QTE, 0) * dbo.ConversionDevise(LGNCMDCLIENT.PRIXUNITV, " & _
                              "LGNCMDCLIENT.IDDEVISEV, " & CBX_CURRENCY.SelectedValue & ", CONVERT(VARCHAR, CMDCLIENT.DATECMD, 101), " & _
                              "0)) AS MONTANTVENTE, " & _
                              """" & CBX_CURRENCY.Text & """ AS DEVISE " & _
                              "FROM CMDCLIENT " & _
                              "LEFT JOIN LGNCMDCLIENT ON CMDCLIENT.IDCMDCLIENT = LGNCMDCLIENT.IDCMDCLIENT " & _
                              "LEFT JOIN LGNCMDFOUR ON LGNCMDCLIENT.IDLGNCMDCLIENT = LGNCMDFOUR.IDLGNCMDCLIENT " & _
                              "LEFT JOIN CMDFOUR ON LGNCMDFOUR.IDCMDFOUR = CMDFOUR.IDCMDFOUR " & _
                              "LEFT JOIN LGNE ON LGNCMDFOUR.IDLGNCMDFOUR = LGNE.IDLGNCMDFOUR " & _
                              "LEFT JOIN RECE ON LGNE.IDRECE = RECE.IDRECE " & _
                              "INNER JOIN TIERS ON CMDCLIENT.IDCLIENT = TIERS.IDTIERS " & _
                              "INNER JOIN STATUT ON CMDCLIENT.IDSTATUT = STATUT.IDSTATUT " & _
                              "GROUP BY " & _
                              "CMDCLIENT.IDSITE, " & _
                              "CMDCLIENT.DATECMD, " & _
                              "CMDCLIENT.NUMDOC, " & _
                              "CMDCLIENT.REFCLIENT, " & _
                              "TIERS.CODE, " & _
                              "TIERS.NOM, " & _
                              "STATUT.LIBELLE, " & _
                              "LGNCMDCLIENT.SELECTION, " & _
                              "LGNCMDFOUR.SELECTION " & _
                              "HAVING CMDCLIENT.IDSITE = " & CBX_OUTLET.SelectedValue & _
                              " AND ISNULL(LGNCMDCLIENT.SELECTION, 0) = 1 AND (LGNCMDFOUR.SELECTION IS NULL " & _
                              "OR LGNCMDFOUR.SELECTION = 1) " & _
                              "ORDER BY CMDCLIENT.DATECMD ASC"
                    ' Exécute la requête
                    dat = webFreeRequest.ExecuteRequest(request)
                    ' Traduction du statut
                    If dat.Tables(0).Rows.Count > 0 Then
                        ' STATUT comes back as a key and is replaced, in place, by
                        ' ressource.GetString's text for it before binding, so the grid shows the
                        ' translated label.
                        For i As Integer = 0 To dat.Tables(0).Rows.Count - 1
                            ' Only the in-memory DataRow changes; nothing is sent back to the web
                            ' service.
                            dat.Tables(0).Rows(i).Item("STATUT") = ressource.GetString(dat.Tables(0).Rows(i).Item( _
                            "STATUT"))
                        Next
                    End If
                ElseIf RDB_PNSOLD.Checked = True Then

                    ' Création de la requête
                    request = "SELECT REF.PN, " & _
                              "DESCRIPTION.LIBELLE AS DESCRIPTION, " & _
                              "SUM(ISNULL(LGNCMDCLIENT.QTE, 0) / ISNULL(UOMPN.VALEUR, 1)) AS QTE, " & _
                              "UOM.LIBELLE AS UOM, " & _
                              "LGNCMDCLIENT.PRIXUNITV AS PRIX, " & _
                              "DEVISE.LIBELLE AS DEVISE " & _
                              "FROM LGNCMDCLIENT " & _
                              "INNER JOIN CMDCLIENT ON LGNCMDCLIENT.IDCMDCLIENT = CMDCLIENT.IDCMDCLIENT " & _
                              "INNER JOIN REF ON LGNCMDCLIENT.IDREF = REF.IDREF " & _
                              "LEFT JOIN UOMPN ON LGNCMDCLIENT.IDREF = UOMPN.IDREF AND UOMPN.IDUOM = LGNCMDCLIENT.IDUOMV " & _
                              "LEFT JOIN UOM ON REF.IDUOMBASE = UOM.IDUOM " & _
                              "LEFT JOIN DESCRIPTION ON REF.IDDESCRIPTION = DESCRIPTION.IDDESCRIPTION " & _
                              "LEFT JOIN DEVISE ON LGNCMDCLIENT.IDDEVISEV = DEVISE.IDDEVISE " & _
                              "INNER JOIN REFEFFECTIVITE ON REF.IDREF = REFEFFECTIVITE.IDREF " & _
                              "WHERE CMDCLIENT.IDSITE = " & CBX_OUTLET.SelectedValue & _
                              " AND LGNCMDCLIENT.SELECTION = 1" & _
                              " AND CMDCLIENT.IDCLIENT = " & IDClient & _
                              " AND CMDCLIENT.DATECMD >= """ & Format(DTP_FROM.Value, "MM/dd/yy") & """" & _
                              " AND CMDCLIENT.DATECMD <= """ & Format(DTP_TO.Value, "MM/dd/yy") & """"
                    ' IDEffectivite stays 0 until an effectivity is picked, and 0 leaves the
                    ' effectivity filter out. The INNER JOIN on REFEFFECTIVITE applies either way,
                    ' so only parts with at least one effectivity row are listed.
                    If IDEffectivite <> 0 Then
                        request = request & " AND REFEFFECTIVITE.IDEFFECTIVITE = " & IDEffectivite
                    End If
                    ' The manufacturer follows the same rule: with IDFournisseur at 0, any
                    ' REF.IDFABRICANT passes. The date bounds above are sent as MM/dd/yy text,
                    ' whatever format the pickers display.
                    If (IDFournisseur <> 0) Then
                        request = request & " AND REF.IDFABRICANT = " & IDFournisseur
                    End If
                    ' GROUP BY is appended only after the optional filters, so it follows the
                    ' whole WHERE clause. Grouping by unit price and currency splits a part sold
                    ' at two prices into two rows: 5 sold at 10 and 2 sold at 12 give rows of 5
                    ' and 2. Each quantity is first divided by UOMPN.VALEUR for the line's sale
                    ' unit (1 when no row exists). So 12 sold in a unit with VALEUR 4 counts as 3
                    ' in the base unit shown as UOM.
                    request = request & " GROUP BY REF.PN, " & _
                              "DESCRIPTION.LIBELLE, " & _
                              "UOM.LIBELLE, " & _
                              "LGNCMDCLIENT.PRIXUNITV, " & _
                              "DEVISE.LIBELLE " & _
                              "ORDER BY REF.PN ASC"

                    ' Exécute la requête
                    dat = webFreeRequest.ExecuteRequest(request)

                End If
                ' Onglet Purchasing
            Case "TAB_PURCHASING"
                ' Exécution de la requête correspondant au choix de l'utilistateur
                If RDB_POTOCLOSE.Checked = True Then
                    ' Supplier orders of the outlet whose DATECLOT is today or earlier (getdate())
                    ' and whose status ID is not in the excluded list. CLIENT is returned as an
                    ' empty string so the merge below has a column to append to. The grouping
                    ' includes the linked client line and requisition number, which are not
                    ' selected. DISTINCT then merges rows that differ only in those keys.
                    request = "SELECT DISTINCT CMDFOUR.NUMDOC, " & _
                              "FOUR.CODE + ' - ' + FOUR.NOM AS FOUR, " & _
                              "CRITICITE.LIBELLE AS CRITICITE, " & _
                              "STATUT.LIBELLE AS STATUT, " & _
                              "DATECLOT, " & _
                              "'' AS CLIENT " & _
                              "FROM CMDFOUR " & _
                              "INNER JOIN TIERS AS FOUR ON CMDFOUR.IDFOUR = FOUR.IDTIERS " & _
                              "INNER JOIN CRITICITE ON CMDFOUR.IDCRITICITE = CRITICITE.IDCRITICITE " & _
                              "INNER JOIN STATUT ON CMDFOUR.IDSTATUT = STATUT.IDSTATUT " & _
                              "LEFT JOIN LGNCMDFOUR ON CMDFOUR.IDCMDFOUR = LGNCMDFOUR.IDCMDFOUR " & _
                              "AND ISNULL(LGNCMDFOUR.SELECTION, 0) = 1 " & _
                              "LEFT JOIN LGNCMDCLIENT ON LGNCMDFOUR.IDLGNCMDCLIENT = LGNCMDCLIENT.IDLGNCMDCLIENT " & _
                              "AND ISNULL(LGNCMDCLIENT.SELECTION, 0) = 1 " & _
                              "LEFT JOIN CMDCLIENT ON LGNCMDCLIENT.IDCMDCLIENT = CMDCLIENT.IDCMDCLIENT " & _
                              "LEFT JOIN TIERS AS CLIENT ON CMDCLIENT.IDCLIENT = CLIENT.IDTIERS " & _
                              "LEFT JOIN TIERS AS DEPOT ON LGNCMDFOUR.IDDEPOTRECE = DEPOT.IDTIERS " & _
                              "WHERE DATECLOT <= getdate() " & _
                              "AND STATUT.IDSTATUT NOT IN (" & _
                              37 & ", " & _
                              35 & ", " & _
                              36 & ", " & _
                              33 & ", " & _
                              34 & ") " & _
                              "AND CMDFOUR.IDSITE = " & CBX_OUTLET.SelectedValue & " " & _
                              "GROUP BY CMDFOUR.NUMDOC, " & _
                              "FOUR.CODE, " & _
                              "FOUR.NOM, " & _
                              "CRITICITE.LIBELLE, " & _
                              "STATUT.LIBELLE, " & _
                              "DATECLOT, " & _
                              "LGNCMDFOUR.IDLGNCMDCLIENT, " & _
                              "CMDCLIENT.NUMDOC " & _
                              "ORDER BY CMDFOUR.NUMDOC ASC"

                    ' Exécute la requête
                    dat = webFreeRequest.ExecuteRequest(request)

                    ' Traduction du statut
                    If dat.Tables(0).Rows.Count > 0 Then
                        ' Statuses are translated before the merge. The merge only touches CLIENT,
                        ' so the order of the two steps does not change the result.
                        For i As Integer = 0 To dat.Tables(0).Rows.Count - 1
                            dat.Tables(0).Rows(i).Item("STATUT") = ressource.GetString(dat.Tables(0).Rows(i).Item( _
                            "STATUT"))
                        Next

                        ' Récupération des clients
                        request = "SELECT CMDFOUR.NUMDOC, " & _
                                  "CASE WHEN ISNULL(LGNCMDFOUR.IDLGNCMDCLIENT, 0) = 0 THEN DEPOT.CODE " & _
                                  "ELSE CLIENT.CODE END AS CLIENT " & _
                                  "FROM CMDFOUR " & _
                                  "LEFT JOIN LGNCMDFOUR ON CMDFOUR.IDCMDFOUR = LGNCMDFOUR.IDCMDFOUR " & _
                                  "AND ISNULL(LGNCMDFOUR.SELECTION, 0) = 1 " & _
                                  "LEFT JOIN LGNCMDCLIENT ON LGNCMDFOUR.IDLGNCMDCLIENT = LGNCMDCLIENT.IDLGNCMDCLIENT " & _
                                  "AND ISNULL(LGNCMDCLIENT.SELECTION, 0) = 1 " & _
                                  "LEFT JOIN CMDCLIENT ON LGNCMDCLIENT.IDCMDCLIENT = CMDCLIENT.IDCMDCLIENT " & _
                                  "LEFT JOIN TIERS AS CLIENT ON CMDCLIENT.IDCLIENT = CLIENT.IDTIERS " & _
                                  "LEFT JOIN TIERS AS DEPOT ON LGNCMDFOUR.IDDEPOTRECE = DEPOT.IDTIERS " & _
                                  "WHERE DATECLOT <= getdate() " & _
                                  "AND CMDFOUR.IDSTATUT NOT IN (" & _
                                  37 & ", " & _
                                  35 & ", " & _
                                  36 & ", " & _
                                  33 & ", " & _
                                  34 & ") " & _
                                  "AND CMDFOUR.IDSITE = " & CBX_OUTLET.SelectedValue & " " & _
                                  "GROUP BY " & _
                                  "CMDFOUR.NUMDOC, " & _
                                  "LGNCMDFOUR.IDLGNCMDCLIENT, " & _
                                  "CLIENT.CODE, " & _
                                  "DEPOT.CODE " & _
                                  "ORDER BY CMDFOUR.NUMDOC ASC"

                        ' Exécution de la requête
                        Dim result As DataSet = webFreeRequest.ExecuteRequest(request)

                        ' Fusion des deux recordsets
                        Dim cpt As Integer = 0
                        ' The second query returns one row per order and linked customer or store
                        ' code, sorted by NUMDOC like dat. The loop walks both lists in step: cpt
                        ' points at the current row of dat and moves forward by one whenever
                        ' NUMDOC changes in result. Codes for one order are joined with ' / '.
                        ' Example: result rows (P1,A), (P1,B), (P2,''), (P2,C) leave P1 as 'A / B'
                        ' and P2 as 'C'.
                        For i As Integer = 0 To result.Tables(0).Rows.Count - 1
                            ' Only the current dat row is compared; nothing searches back or skips
                            ' ahead. Both result sets must therefore list the same order numbers
                            ' in the same sequence.
                            If result.Tables(0).Rows(i).Item("NUMDOC") = dat.Tables(0).Rows(cpt).Item( _
                                "NUMDOC") Then
                                ' An empty code, where the CASE found no store or customer code,
                                ' adds neither text nor separator.
                                If result.Tables(0).Rows(i).Item("CLIENT") <> "" Then
                                    ' A separator is written only when CLIENT already holds a
                                    ' code, so an order's first code is stored without one.
                                    If dat.Tables(0).Rows(cpt).Item("CLIENT") <> "" Then
                                        dat.Tables(0).Rows(cpt).Item("CLIENT") += " / "
                                    End If
                                    ' With both operands strings, += on the cell concatenates the
                                    ' codes.
                                    dat.Tables(0).Rows(cpt).Item("CLIENT") += _
                                        result.Tables(0).Rows(i).Item("CLIENT")
                                End If
                            Else
                                ' NUMDOC has changed, so move to the next order in dat and treat
                                ' this row as in the matching branch. The step is exactly one row,
                                ' so each new order number in result must be the next row of dat.
                                cpt += 1
                                If result.Tables(0).Rows(i).Item("CLIENT") <> "" Then
                                    If dat.Tables(0).Rows(cpt).Item("CLIENT") <> "" Then
                                        dat.Tables(0).Rows(cpt).Item("CLIENT") += " / "
                                    End If
                                    dat.Tables(0).Rows(cpt).Item("CLIENT") += _
                                        result.Tables(0).Rows(i).Item("CLIENT")
                                End If
                            End If
                        Next

                    End If

                ElseIf RDB_PONOTACK.Checked = True Then

                    ' Création de la requête
                    request = "SELECT CMDFOUR.NUMDOC, " & _
                              "FOUR.CODE + ' - ' + FOUR.NOM AS FOUR, " & _
                              "CRITICITE.LIBELLE AS CRITICITE, " & _
                              "STATUT.LIBELLE AS STATUT " & _
                              "FROM CMDFOUR " & _
                              "INNER JOIN TIERS AS FOUR ON CMDFOUR.IDFOUR = FOUR.IDTIERS " & _
                              "INNER JOIN CRITICITE ON CMDFOUR.IDCRITICITE = CRITICITE.IDCRITICITE " & _
                              "INNER JOIN STATUT ON CMDFOUR.IDSTATUT = STATUT.IDSTATUT " & _
                              "WHERE CMDFOUR.IDSTATUT >= " & 32 & _
                              " AND ISNULL(CMDFOUR.ACCUSERECE, 0) = 0 " & _
                              "AND CMDFOUR.IDSITE = " & CBX_OUTLET.SelectedValue & " " & _
                              "ORDER BY CMDFOUR.NUMDOC ASC"

                    ' Exécute la requête
                    dat = webFreeRequest.ExecuteRequest(request)

                    ' Traduction du statut
                    If dat.Tables(0).Rows.Count > 0 Then
                        ' The rows are orders of the outlet whose status ID is at least the listed
                        ' threshold and whose ACCUSERECE is null or 0. No line tables are joined,
                        ' so there is one row per order. Their status keys are translated like
                        ' those of the other queries.
                        For i As Integer = 0 To dat.Tables(0).Rows.Count - 1
                            dat.Tables(0).Rows(i).Item("STATUT") = ressource.GetString(dat.Tables(0).Rows(i).Item( _
                            "STATUT"))
                        Next
                    End If

                ElseIf RDB_PONOTRECEIVED.Checked = True Then

                    ' Création de la requête
                    request = "SELECT CMDFOUR.NUMDOC, " & _
                              "FOUR.CODE + ' - ' + FOUR.NOM AS FOUR, " & _
                              "CRITICITE.LIBELLE AS CRITICITE, " & _
                              "STATUT.LIBELLE AS STATUT, " & _
                              "CMDCLIENT.NUMDOC AS REQUISITION, " & _
                              "CASE WHEN ISNULL(LGNCMDFOUR.IDLGNCMDCLIENT, 0) = 0 " & _
                              "THEN DEPOT.CODE + ' - ' + DEPOT.NOM ELSE CLIENT.CODE + ' - ' + CLIENT.NOM END AS CLIENT " & _
                              "FROM CMDFOUR " & _
                              "INNER JOIN TIERS AS FOUR ON CMDFOUR.IDFOUR = FOUR.IDTIERS " & _
                              "INNER JOIN CRITICITE ON CMDFOUR.IDCRITICITE = CRITICITE.IDCRITICITE " & _
                              "INNER JOIN STATUT ON CMDFOUR.IDSTATUT = STATUT.IDSTATUT " & _
                              "LEFT JOIN LGNCMDFOUR ON CMDFOUR.IDCMDFOUR = LGNCMDFOUR.IDCMDFOUR " & _
                              "AND ISNULL(LGNCMDFOUR.SELECTION, 0) = 1 " & _
                              "LEFT JOIN LGNCMDCLIENT ON LGNCMDFOUR.IDLGNCMDCLIENT = LGNCMDCLIENT.IDLGNCMDCLIENT " & _
                              "AND ISNULL(LGNCMDCLIENT.SELECTION, 0) = 1 " & _
                              "LEFT JOIN CMDCLIENT ON LGNCMDCLIENT.IDCMDCLIENT = CMDCLIENT.IDCMDCLIENT " & _
                              "LEFT JOIN TIERS AS CLIENT ON CMDCLIENT.IDCLIENT = CLIENT.IDTIERS " & _
                              "LEFT JOIN TIERS AS DEPOT ON LGNCMDFOUR.IDDEPOTRECE = DEPOT.IDTIERS " & _
                              "WHERE CMDFOUR.IDSITE = " & CBX_OUTLET.SelectedValue & _
                              " AND CMDFOUR.IDSTATUT IN(" & 33 & ", " & 34 & ")" & _
                              " GROUP BY CMDFOUR.NUMDOC, " & _
                              "FOUR.CODE, " & _
                              "FOUR.NOM, " & _
                              "CRITICITE.LIBELLE, " & _
                              "STATUT.LIBELLE, " & _
                              "LGNCMDFOUR.IDLGNCMDCLIENT, " & _
                              "CMDCLIENT.NUMDOC, " & _
                              "CLIENT.CODE, " & _
                              "CLIENT.NOM, " & _
                              "DEPOT.CODE, " & _
                              "DEPOT.NOM " & _
                              "ORDER BY CMDFOUR.NUMDOC ASC"


                    ' Exécute la requête
                    dat = webFreeRequest.ExecuteRequest(request)

                    ' Traduction du statut
                    If dat.Tables(0).Rows.Count > 0 Then
                        ' Orders of the outlet with either of the two listed status IDs, grouped
                        ' by order, linked requisition and customer or store. An order whose lines
                        ' serve two requisitions therefore shows on two rows. Lines without a
                        ' sales line show the receiving store in CLIENT.
                        For i As Integer = 0 To dat.Tables(0).Rows.Count - 1
                            dat.Tables(0).Rows(i).Item("STATUT") = ressource.GetString(dat.Tables(0).Rows(i).Item( _
                            "STATUT"))
                        Next
                    End If

                ElseIf RDB_RESTOCKING.Checked = True Then

                    ' Stock lines of each store linked to the outlet by a RELATIONTIERS row of
                    ' type 'D' that meet any of three tests: stock at or below the minimum, stock
                    ' at or above a non-zero maximum, or stock at or below the reorder quantity.
                    ' Stock 5 with minimum 5 is listed; stock 3 with minimum 0, maximum 0 and
                    ' reorder 2 is not. Price and currency appear only for prices dated from 1
                    ' January of the current year, otherwise 'TBA'. PRIX becomes text so both fit
                    ' one column. Each catalogue price gives its own row.
                    request = "SELECT REF.PN, " & _
                    "DESCRIPTION.LIBELLE AS DESCRIPTION, " & _
                    "STOCK.QTESTOCK, " & _
                    "STOCK.QTEMINI, " & _
                    "STOCK.QTEMAXI, " & _
                    "STOCK.QTEREAPPRO, " & _
                    "DEPOT.CODE + ' - ' + DEPOT.NOM AS DEPOT, " & _
                    "UOM.LIBELLE AS UOM, " & _
                    "FOUR.CODE + ' - ' + FOUR.NOM AS FOUR, " & _
                    "COND.LIBELLE AS COND, " & _
                    "UOMA.LIBELLE AS UOMA, " & _
                    "CASE WHEN PRIXCAT.DATEPRIX >= '01/01/" & DateTime.Now.Year & "' THEN CONVERT(VARCHAR, PRIXCAT.PRIX) ELSE 'TBA' END AS PRIX, " & _
                    "CASE WHEN PRIXCAT.DATEPRIX >= '01/01/" & DateTime.Now.Year & "' THEN DEVISE.LIBELLE ELSE 'TBA' END AS DEVISE, " & _
                    "PRIXCAT.DATEPRIX " & _
                    "FROM " & _
                    "STOCK " & _
                    "INNER JOIN REF ON STOCK.IDREF = REF.IDREF " & _
                    "LEFT JOIN DESCRIPTION ON REF.IDDESCRIPTION = DESCRIPTION.IDDESCRIPTION " & _
                    "INNER JOIN TIERS AS DEPOT ON STOCK.IDDEPOT = DEPOT.IDTIERS " & _
                    "INNER JOIN RELATIONTIERS ON DEPOT.IDTIERS = RELATIONTIERS.IDTIERS2 AND RELATIONTIERS.TYPE = 'D' " & _
                    "INNER JOIN UOM ON REF.IDUOMBASE = UOM.IDUOM " & _
                    "LEFT JOIN CATALOGUE ON REF.IDREF = CATALOGUE.IDREF " & _
                    "LEFT JOIN PRIXCAT ON CATALOGUE.IDCAT = PRIXCAT.IDCAT " & _
                    "LEFT JOIN TIERS AS FOUR ON CATALOGUE.IDTIERS = FOUR.IDTIERS " & _
                    "LEFT JOIN COND ON PRIXCAT.IDCOND = COND.IDCOND " & _
                    "LEFT JOIN UOM AS UOMA ON PRIXCAT.IDUOM = UOMA.IDUOM " & _
                    "LEFT JOIN DEVISE ON FOUR.IDDEVISE = DEVISE.IDDEVISE AND PRIXCAT.DATEPRIX >= '01/01/" & DateTime.Now.Year & "' " & _
                    "WHERE " & _
                    "RELATIONTIERS.IDTIERS1 = " & CBX_OUTLET.SelectedValue & "AND " & _
                    "(" & _
                    "STOCK.QTESTOCK <= STOCK.QTEMINI " & _
                    "OR (STOCK.QTEMAXI <> 0 AND STOCK.QTESTOCK >= STOCK.QTEMAXI) " & _
                    "OR STOCK.QTESTOCK <= STOCK.QTEREAPPRO " & _
                    ") " & _
                    "GROUP BY " & _
                    "REF.PN, " & _
                    "DESCRIPTION.LIBELLE, " & _
                    "STOCK.QTESTOCK, " & _
                    "STOCK.QTEMINI, " & _
                    "STOCK.QTEMAXI, " & _
                    "STOCK.QTEREAPPRO, " & _
                    "DEPOT.CODE + ' - ' + DEPOT.NOM, " & _
                    "UOM.LIBELLE, " & _
                    "FOUR.CODE + ' - ' + FOUR.NOM, " & _
                    "COND.LIBELLE, " & _
                    "UOMA.LIBELLE, " & _
                    "CASE WHEN PRIXCAT.DATEPRIX >= '01/01/" & DateTime.Now.Year & "' THEN CONVERT(VARCHAR, PRIXCAT.PRIX) ELSE 'TBA' END, " & _
                    "CASE WHEN PRIXCAT.DATEPRIX >= '01/01/" & DateTime.Now.Year & "' THEN DEVISE.LIBELLE ELSE 'TBA' END, " & _
                    "PRIXCAT.DATEPRIX " & _
                    "ORDER BY " & _
                    "PN ASC, " & _
                    "DEPOT.CODE + ' - ' + DEPOT.NOM ASC, " & _
                    "FOUR.CODE + ' - ' + FOUR.NOM ASC, " & _
                    "COND ASC, " & _
                    "UOMA.LIBELLE ASC, " & _
                    "PRIXCAT.DATEPRIX ASC"

                    ' Exécute la requête
                    dat = webFreeRequest.ExecuteRequest(request)

                End If
                ' Onglet Store
            Case "TAB_STORE"

                ' Exécution de la requête correspondant au choix de l'utilistateur
                If RDB_PNWITHEXPDATE.Checked = True Then

                    ' Création de la requête
                    request = "SELECT REF.PN, " & _
                              "DESCRIPTION.LIBELLE AS DESCRIPTION, " & _
                              "LGNE.QTE, " & _
                              "UOM.LIBELLE AS UOM, " & _
                              "LGNE.SN, " & _
                              "LGNE.BN, " & _
                              "LGNE.DATEPEREMPTION, " & _
                              "DEPOT.CODE + ' - ' + DEPOT.NOM AS DEPOT, " & _
                              "LOCALISATION.LIBELLE AS LOCALISATION " & _
                              "FROM LGNE " & _
                              "INNER JOIN REF ON LGNE.IDREF = REF.IDREF " & _
                              "INNER JOIN UOM ON LGNE.IDUOM = UOM.IDUOM " & _
                              "LEFT JOIN DESCRIPTION ON REF.IDDESCRIPTION = DESCRIPTION.IDDESCRIPTION " & _
                              "INNER JOIN TIERS AS DEPOT ON LGNE.IDDEPOT = DEPOT.IDTIERS " & _
                              "INNER JOIN RELATIONTIERS ON DEPOT.IDTIERS = RELATIONTIERS.IDTIERS2 AND RELATIONTIERS.TYPE = 'D' " & _
                              "LEFT JOIN ES ON LGNE.IDLGNE = ES.IDLGNE " & _
                              "LEFT JOIN LGNS ON ES.IDLGNS = LGNS.IDLGNS " & _
                              "INNER JOIN LOCALISATION ON LGNE.IDLOCALISATION = LOCALISATION.IDLOCALISATION " & _
                              "WHERE LGNE.DATEPEREMPTION IS NOT NULL " & _
                              "AND RELATIONTIERS.IDTIERS1 = " & CBX_OUTLET.SelectedValue & _
                              " GROUP BY " & _
                              "REF.PN, " & _
                              "DESCRIPTION.LIBELLE, " & _
                              "LGNE.QTE, " & _
                              "UOM.LIBELLE, " & _
                              "LGNE.SN, " & _
                              "LGNE.BN, " & _
                              "LGNE.DATEPEREMPTION, " & _
                              "DEPOT.CODE, " & _
                              "DEPOT.NOM, " & _
                              "LGNE.QTEUOMBASE, " & _
                              "LOCALISATION.LIBELLE " & _
                              "HAVING SUM(ISNULL(LGNS.QTEUOMBASE, 0)) < LGNE.QTEUOMBASE " & _
                              "ORDER BY REF.PN ASC"

                    ' Exécute la requête
                    dat = webFreeRequest.ExecuteRequest(request)

                ElseIf RDB_FREELOCATION.Checked = True Then

                    ' Création de la requête
                    request = "SELECT REF.PN, " & _
                              "DESCRIPTION.LIBELLE AS DESCRIPTION, " & _
                              "LOCALISATION.LIBELLE AS LOCALISATION, " & _
                              "DEPOT.CODE + ' - ' + DEPOT.NOM AS DEPOT " & _
                              "FROM STOCK " & _
                              "INNER JOIN LOCALISATION ON STOCK.IDLOCALISATION = LOCALISATION.IDLOCALISATION " & _
                              "INNER JOIN TIERS AS DEPOT ON STOCK.IDDEPOT = DEPOT.IDTIERS " & _
                              "INNER JOIN RELATIONTIERS ON DEPOT.IDTIERS = RELATIONTIERS.IDTIERS2 AND RELATIONTIERS.TYPE = 'D' " & _
                              "INNER JOIN REF ON STOCK.IDREF = REF.IDREF " & _
                              "LEFT JOIN DESCRIPTION ON REF.IDDESCRIPTION = DESCRIPTION.IDDESCRIPTION " & _
                              "WHERE ISNULL(STOCK.QTESTOCK, 0) = 0 " & _
                              "AND ISNULL(STOCK.QTECMD, 0) = 0 " & _
                              "AND RELATIONTIERS.IDTIERS1 = " & CBX_OUTLET.SelectedValue & _
                              " ORDER BY LOCALISATION.LIBELLE ASC"

                    ' Exécute la requête
                    dat = webFreeRequest.ExecuteRequest(request)

                ElseIf RDB_DELIVERY.Checked = True Then

                    ' Création de la requête
                    request = "SELECT EXP.AWB, " & _
                              "EXP.NUMDOC, " & _
                              "TIERS.CODE + ' - ' + TIERS.NOM AS CLIENT, " & _
                              "CMDCLIENT.REFCLIENT, " & _
                              "EXP.EX1EUR1, " & _
                              "EXP.DATEDOCDOUANE " & _
                              "FROM EXP " & _
                              "LEFT JOIN CMDCLIENT ON EXP.IDCMDCLIENT = CMDCLIENT.IDCMDCLIENT " & _
                              "LEFT JOIN TIERS ON CMDCLIENT.IDCLIENT = TIERS.IDTIERS " & _
                              "WHERE EXP.IDSITE = " & CBX_OUTLET.SelectedValue & " " & _
                              "ORDER BY AWB ASC"

                    ' Exécute la requête
                    dat = webFreeRequest.ExecuteRequest(request)

                End If

                ' Onglet accounting
            Case "TAB_ACCOUNTING"

        End Select

        ' Chargement du Spread
        FPS_RESULT_Sheet1.DataSource = dat

        ' Ends the waiting state started at the top, once the grid has its data.
        FinAttente(False)

    End Sub

    ''' <summary>
    ''' Opens the effectivity list as a sibling MDI child and returns at once. The choice arrives
    ''' later through FRM_LISTE_EFFECTIVITE_Closing, not as a return value. The customer and
    ''' manufacturer buttons follow the same pattern, each with its own list type and handler.
    ''' </summary>
    Private Sub BTN_EFFECTIVITY_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTN_EFFECTIVITY.Click

        Dim res As FRM_Liste
        Dim parameters As FRM_Liste.Liste

        ' Création de la fenêtre réduite
        parameters.TypeListe = FRM_Liste.TypeListe.ListeEffectivite
        ' The list type in parameters decides which list FRM_Liste shows. SingleSelect limits the
        ' choice to one row, which is why the closing handler reads only item 0.
        res = New FRM_Liste(parameters, True, FarPoint.Win.Spread.OperationMode.SingleSelect, False, Nothing, True, -1, _
                            True, False, False)

        ' Affichage de la fenêtre de liste
        res.MdiParent = Me.MdiParent
        ' The list shares this form's MDI container and gets this form as FenetreParent.
        res.FenetreParent = Me
        ' The handler is attached before Open, so even a list that is closed right away reports
        ' through it.
        AddHandler res.Closing, AddressOf FRM_LISTE_EFFECTIVITE_Closing

        ' Only a list that Open reports as opened is kept, so the form's Closing loop closes only
        ' those lists.
        If res.Open Then
            ' Mémorisation de la fenêtre enfant
            FenetresEnfants.Add(res)
        End If

    End Sub

    ''' <summary>
    ''' Runs whenever an effectivity list closes, including when this form's Closing loop closes it.
    ''' When GetSelectedID gives Nothing, the earlier IDEffectivite and text stay as they were.
    ''' Otherwise the first row holds the ID at index 0 and its label at index 1.
    ''' </summary>
    Private Sub FRM_LISTE_EFFECTIVITE_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

        Dim IDs As ArrayList
        IDs = CType(sender, FRM_Liste).GetSelectedID

        If Not IDs Is Nothing Then

            ' Conservation de l'IDEffectivite sélectionné
            Me.IDEffectivite = IDs.Item(0)(0)

            ' Affichage du libellé
            TBX_EFFECTIVITY.Text = IDs.Item(0)(1)

        End If

    End Sub

    ''' <summary>
    ''' Same flow as the effectivity button, using the customer list and FRM_LISTE_CLIENT_Closing.
    ''' </summary>
    Private Sub BTN_CUSTOMER_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTN_CUSTOMER.Click

        Dim res As FRM_Liste
        Dim parameters As FRM_Liste.Liste

        ' Création de la fenêtre réduite
        parameters.TypeListe = FRM_Liste.TypeListe.ListeClient
        res = New FRM_Liste(parameters, True, FarPoint.Win.Spread.OperationMode.SingleSelect, True, Nothing, True, -1, _
                            True, False, False)

        ' Affichage de la fenêtre de liste
        res.MdiParent = Me.MdiParent
        res.FenetreParent = Me
        ' As for effectivities, the handler is attached before Open so any close reports the
        ' selection.
        AddHandler res.Closing, AddressOf FRM_LISTE_CLIENT_Closing

        If res.Open Then
            ' Mémorisation de la fenêtre enfant
            FenetresEnfants.Add(res)
        End If

    End Sub

    ''' <summary>
    ''' Stores the chosen customer's ID for the PN sold query and shows fields 1 and 2 of the
    ''' selected row joined by ' - '. A Nothing selection keeps the earlier customer.
    ''' </summary>
    Private Sub FRM_LISTE_CLIENT_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

        Dim IDs As ArrayList
        IDs = CType(sender, FRM_Liste).GetSelectedID

        If Not IDs Is Nothing Then

            ' Conservation du Client sélectionné
            Me.IDClient = IDs.Item(0)(0)

            ' Affichage du libellé
            TBX_CUSTOMER.Text = IDs.Item(0)(1) & " - " & IDs.Item(0)(2)

        End If

    End Sub

    ''' <summary>
    ''' Same flow for manufacturers; the chosen ID becomes the REF.IDFABRICANT filter of the PN sold
    ''' query.
    ''' </summary>
    Private Sub BTN_MANUFACTURER_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTN_MANUFACTURER.Click

        Dim res As FRM_Liste
        Dim parameters As FRM_Liste.Liste

        ' Création de la fenêtre réduite
        parameters.TypeListe = FRM_Liste.TypeListe.ListeFournisseur
        res = New FRM_Liste(parameters, True, FarPoint.Win.Spread.OperationMode.SingleSelect, True, Nothing, True, -1, _
                            True, False, False)

        ' Affichage de la fenêtre de liste
        res.MdiParent = Me.MdiParent
        res.FenetreParent = Me
        AddHandler res.Closing, AddressOf FRM_LISTE_FOURNISSEUR_Closing

        If res.Open Then
            ' Mémorisation de la fenêtre enfant
            FenetresEnfants.Add(res)
        End If

    End Sub

    ''' <summary>
    ''' Stores the manufacturer ID and shows fields 1 and 2 joined by ' - '. A Nothing selection
    ''' keeps the earlier choice.
    ''' </summary>
    Private Sub FRM_LISTE_FOURNISSEUR_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

        Dim IDs As ArrayList
        IDs = CType(sender, FRM_Liste).GetSelectedID

        If Not IDs Is Nothing Then

            ' Conservation du fabricant sélectionné
            Me.IDFournisseur = IDs.Item(0)(0)

            ' Affichage du libellé
            TBX_MANUFACTURER.Text = IDs.Item(0)(1) & " - " & IDs.Item(0)(2)

        End If

    End Sub

#End Region

#Region "Radio Buttons Events"

    ''' <summary>
    ''' CheckedChanged fires both when the radio is checked and when it is unchecked, so assigning
    ''' Checked enables these criteria for PN sold and disables them for every other choice. IDs
    ''' chosen earlier stay stored while the controls are disabled and apply again when PN sold is
    ''' picked.
    ''' </summary>
    Private Sub RDB_PNSOLD_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RDB_PNSOLD.CheckedChanged

        ' Gestion des actives des contrôles
        TBX_CUSTOMER.Enabled = RDB_PNSOLD.Checked
        BTN_CUSTOMER.Enabled = RDB_PNSOLD.Checked
        TBX_EFFECTIVITY.Enabled = RDB_PNSOLD.Checked
        BTN_EFFECTIVITY.Enabled = RDB_PNSOLD.Checked
        TBX_MANUFACTURER.Enabled = RDB_PNSOLD.Checked
        BTN_MANUFACTURER.Enabled = RDB_PNSOLD.Checked
        DTP_FROM.Enabled = RDB_PNSOLD.Checked
        DTP_TO.Enabled = RDB_PNSOLD.Checked

    End Sub

    ''' <summary>
    ''' Only the requisition query reads CBX_CURRENCY, so the combo is enabled only while that radio
    ''' is checked.
    ''' </summary>
    Private Sub RDB_REQUISITION_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) _
    Handles RDB_REQUISITION.CheckedChanged

        ' Gestion des actives des contrôles
        CBX_CURRENCY.Enabled = RDB_REQUISITION.Checked

    End Sub

#End Region

#Region "Methods"

    ''' <summary>
    ''' Builds the grid's column definitions for the active tab and radio, mirroring the branches of
    ''' BTN_EXECUTE_Click. Each SpreadColumn gets a translated header, a width constant, visibility,
    ''' a cell type, the alias it shows (Champs), an alignment and Locked = True. The array then
    ''' goes to InitSpread with ExtendedSelect.
    ''' </summary>
    Private Sub MiseEnFormeSpread()

        ' Stays Nothing unless a branch ReDims it. That decides at the end whether InitSpread
        ' runs.
        Dim columns() As SpreadColumn

        ' Tab names are compared as strings with the names of the TAB_REQUEST pages.
        Select Case TAB_REQUEST.SelectedTab.Name

            Case "TAB_SALES"

                ' The radio buttons are tested in the same order as in BTN_EXECUTE_Click, so the
                ' layout built here matches the query that runs next.
                If RDB_REQUISITION.Checked Then

                    ' Instanciation de la taille du tableau contenant les colonnes
                    ReDim columns(FPS_COL_REQUEST_REQUISITION_SALEAMOUNT_CURRENCY)

                    ' Headers are read from the resource file by key, so they follow the UI
                    ' language.
                    columns(FPS_COL_REQUEST_REQUISITION_DATE).HeaderText = ressource.GetString("Header_Date")
                    columns(FPS_COL_REQUEST_REQUISITION_DATE).Width = FPS_COLWIDTH_DATE
                    columns(FPS_COL_REQUEST_REQUISITION_DATE).Visible = True
                    ' Every date column uses DateTimeCell, and the From/To pickers take its
                    ' UserDefinedFormat, so grid dates and pickers display alike.
                    columns(FPS_COL_REQUEST_REQUISITION_DATE).CellType = DateTimeCell
                    columns(FPS_COL_REQUEST_REQUISITION_DATE).Champs = "DATECMD"
                    columns(FPS_COL_REQUEST_REQUISITION_DATE).HAlign = CellHorizontalAlignment.Left
                    ' Locked keeps cells from being edited; the grid only displays query results.
                    columns(FPS_COL_REQUEST_REQUISITION_DATE).Locked = True

                    columns(FPS_COL_REQUEST_REQUISITION_NUMDOC).HeaderText = ressource.GetString("Header_Number")
                    columns(FPS_COL_REQUEST_REQUISITION_NUMDOC).Width = FPS_COLWIDTH_NUMDOC
                    columns(FPS_COL_REQUEST_REQUISITION_NUMDOC).Visible = True
                    columns(FPS_COL_REQUEST_REQUISITION_NUMDOC).CellType = New FarPoint.Win.Spread.CellType.TextCellType
                    columns(FPS_COL_REQUEST_REQUISITION_NUMDOC).Champs = "NUMDOC"
                    columns(FPS_COL_REQUEST_REQUISITION_NUMDOC).HAlign = CellHorizontalAlignment.Left
                    columns(FPS_COL_REQUEST_REQUISITION_NUMDOC).Locked = True

                    columns(FPS_COL_REQUEST_REQUISITION_CUSTOMER).HeaderText = ressource.GetString("Header_Customer")
                    columns(FPS_COL_REQUEST_REQUISITION_CUSTOMER).Width = FPS_COLWIDTH_THIRD
                    columns(FPS_COL_REQUEST_REQUISITION_CUSTOMER).Visible = True
                    columns(FPS_COL_REQUEST_REQUISITION_CUSTOMER).CellType = New FarPoint.Win.Spread.CellType.TextCellType
                    columns(FPS_COL_REQUEST_REQUISITION_CUSTOMER).Champs = "CLIENT"
                    columns(FPS_COL_REQUEST_REQUISITION_CUSTOMER).HAlign = CellHorizontalAlignment.Left
                    columns(FPS_COL_REQUEST_REQUISITION_CUSTOMER).Locked = True

                    columns(FPS_COL_REQUEST_REQUISITION_CUSTOMERREF).HeaderText = ressource.GetString( _
                        "Header_CustomerRef")
                    columns(FPS_COL_REQUEST_REQUISITION_CUSTOMERREF).Width = FPS_COLWIDTH_NUMDOC
                    columns(FPS_COL_REQUEST_REQUISITION_CUSTOMERREF).Visible = True
                    columns(FPS_COL_REQUEST_REQUISITION_CUSTOMERREF).CellType = _
                        New FarPoint.Win.Spread.CellType.TextCellType
                    columns(FPS_COL_REQUEST_REQUISITION_CUSTOMERREF).Champs = "REFCLIENT"
                    columns(FPS_COL_REQUEST_REQUISITION_CUSTOMERREF).HAlign = CellHorizontalAlignment.Left
                    columns(FPS_COL_REQUEST_REQUISITION_CUSTOMERREF).Locked = True

                    columns(FPS_COL_REQUEST_REQUISITION_STATUS).HeaderText = ressource.GetString("Header_Status")
                    columns(FPS_COL_REQUEST_REQUISITION_STATUS).Width = FPS_COLWIDTH_STATUS
                    columns(FPS_COL_REQUEST_REQUISITION_STATUS).Visible = True
                    columns(FPS_COL_REQUEST_REQUISITION_STATUS).CellType = New FarPoint.Win.Spread.CellType.TextCellType
                    columns(FPS_COL_REQUEST_REQUISITION_STATUS).Champs = "STATUT"
                    columns(FPS_COL_REQUEST_REQUISITION_STATUS).HAlign = CellHorizontalAlignment.Left
                    columns(FPS_COL_REQUEST_REQUISITION_STATUS).Locked = True

                    columns(FPS_COL_REQUEST_REQUISITION_PURCHASEAMOUNT).HeaderText = ressource.GetString( _
                        "Header_PurchaseAmount")
                    columns(FPS_COL_REQUEST_REQUISITION_PURCHASEAMOUNT).Width = FPS_COLWIDTH_PRICE
                    columns(FPS_COL_REQUEST_REQUISITION_PURCHASEAMOUNT).Visible = True
                    ' MONTANTACHAT is the summed purchase amount from the query, shown with
                    ' PriceCell and aligned right like the other amounts.
                    columns(FPS_COL_REQUEST_REQUISITION_PURCHASEAMOUNT).CellType = PriceCell
                    columns(FPS_COL_REQUEST_REQUISITION_PURCHASEAMOUNT).Champs = "MONTANTACHAT"
                    columns(FPS_COL_REQUEST_REQUISITION_PURCHASEAMOUNT).HAlign = CellHorizontalAlignment.Right
                    columns(FPS_COL_REQUEST_REQUISITION_PURCHASEAMOUNT).Locked = True

                    columns(FPS_COL_REQUEST_REQUISITION_PURCHASEAMOUNT_CURRENCY).HeaderText = ressource.GetString( _
                        "Header_Currency")
                    columns(FPS_COL_REQUEST_REQUISITION_PURCHASEAMOUNT_CURRENCY).Width = FPS_COLWIDTH_CURRENCY
                    columns(FPS_COL_REQUEST_REQUISITION_PURCHASEAMOUNT_CURRENCY).Visible = True
                    columns(FPS_COL_REQUEST_REQUISITION_PURCHASEAMOUNT_CURRENCY).CellType = _
                        New FarPoint.Win.Spread.CellType.TextCellType
                    ' The purchase currency column shows DEVISE, the combo's label that the query
                    ' adds to every row.
                    columns(FPS_COL_REQUEST_REQUISITION_PURCHASEAMOUNT_CURRENCY).Champs = "DEVISE"
                    columns(FPS_COL_REQUEST_REQUISITION_PURCHASEAMOUNT_CURRENCY).HAlign = CellHorizontalAlignment.Left
                    columns(FPS_COL_REQUEST_REQUISITION_PURCHASEAMOUNT_CURRENCY).Locked = True

                    columns(FPS_COL_REQUEST_REQUISITION_SALEAMOUNT).HeaderText = ressource.GetString( _
                        "Header_SaleAmount")
                    columns(FPS_COL_REQUEST_REQUISITION_SALEAMOUNT).Width = FPS_COLWIDTH_PRICE
                    columns(FPS_COL_REQUEST_REQUISITION_SALEAMOUNT).Visible = True
                    columns(FPS_COL_REQUEST_REQUISITION_SALEAMOUNT).CellType = PriceCell
                    columns(FPS_COL_REQUEST_REQUISITION_SALEAMOUNT).Champs = "MONTANTVENTE"
                    columns(FPS_COL_REQUEST_REQUISITION_SALEAMOUNT).HAlign = CellHorizontalAlignment.Right
                    columns(FPS_COL_REQUEST_REQUISITION_SALEAMOUNT).Locked = True

                    columns(FPS_COL_REQUEST_REQUISITION_SALEAMOUNT_CURRENCY).HeaderText = ressource.GetString( _
                        "Header_Currency")
                    columns(FPS_COL_REQUEST_REQUISITION_SALEAMOUNT_CURRENCY).Width = FPS_COLWIDTH_CURRENCY
                    columns(FPS_COL_REQUEST_REQUISITION_SALEAMOUNT_CURRENCY).Visible = True
                    columns(FPS_COL_REQUEST_REQUISITION_SALEAMOUNT_CURRENCY).CellType = _
                        New FarPoint.Win.Spread.CellType.TextCellType
                    ' The sale currency column reads the same DEVISE value as the purchase
                    ' currency column.
                    columns(FPS_COL_REQUEST_REQUISITION_SALEAMOUNT_CURRENCY).Champs = "DEVISE"
                    columns(FPS_COL_REQUEST_REQUISITION_SALEAMOUNT_CURRENCY).HAlign = CellHorizontalAlignment.Left
                    columns(FPS_COL_REQUEST_REQUISITION_SALEAMOUNT_CURRENCY).Locked = True

                ElseIf RDB_PNSOLD.Checked Then

                    ' Instanciation de la taille du tableau contenant les colonnes
                    ReDim columns(FPS_COL_REQUEST_PNSOLD_CURRENCY)

                    columns(FPS_COL_REQUEST_PNSOLD_PN).HeaderText = ressource.GetString("Header_PartNumber")
                    columns(FPS_COL_REQUEST_PNSOLD_PN).Width = FPS_COLWIDTH_PN
                    columns(FPS_COL_REQUEST_PNSOLD_PN).Visible = True
                    columns(FPS_COL_REQUEST_PNSOLD_PN).CellType = New FarPoint.Win.Spread.CellType.TextCellType
                    columns(FPS_COL_REQUEST_PNSOLD_PN).Champs = "PN"
                    columns(FPS_COL_REQUEST_PNSOLD_PN).HAlign = CellHorizontalAlignment.Left
                    columns(FPS_COL_REQUEST_PNSOLD_PN).Locked = True

                    columns(FPS_COL_REQUEST_PNSOLD_DESCRIPTION).HeaderText = ressource.GetString("Header_Description")
                    columns(FPS_COL_REQUEST_PNSOLD_DESCRIPTION).Width = FPS_COLWIDTH_DESCRIPTION
                    columns(FPS_COL_REQUEST_PNSOLD_DESCRIPTION).Visible = True
                    columns(FPS_COL_REQUEST_PNSOLD_DESCRIPTION).CellType = _
                        New FarPoint.Win.Spread.CellType.TextCellType
                    columns(FPS_COL_REQUEST_PNSOLD_DESCRIPTION).Champs = "DESCRIPTION"
                    columns(FPS_COL_REQUEST_PNSOLD_DESCRIPTION).HAlign = CellHorizontalAlignment.Left
                    columns(FPS_COL_REQUEST_PNSOLD_DESCRIPTION).Locked = True

                    columns(FPS_COL_REQUEST_PNSOLD_QTY).HeaderText = ressource.GetString("Header_Qty")
                    columns(FPS_COL_REQUEST_PNSOLD_QTY).Width = FPS_COLWIDTH_QTY
                    columns(FPS_COL_REQUEST_PNSOLD_QTY).Visible = True
                    ' QTE is the summed quantity after the unit division in the query, shown in a
                    ' number cell.
                    columns(FPS_COL_REQUEST_PNSOLD_QTY).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
                    columns(FPS_COL_REQUEST_PNSOLD_QTY).Champs = "QTE"
                    columns(FPS_COL_REQUEST_PNSOLD_QTY).HAlign = CellHorizontalAlignment.Right
                    columns(FPS_COL_REQUEST_PNSOLD_QTY).Locked = True

                    columns(FPS_COL_REQUEST_PNSOLD_UOM).HeaderText = ressource.GetString("Header_UOM")
                    columns(FPS_COL_REQUEST_PNSOLD_UOM).Width = FPS_COLWIDTH_UOM
                    columns(FPS_COL_REQUEST_PNSOLD_UOM).Visible = True
                    columns(FPS_COL_REQUEST_PNSOLD_UOM).CellType = New FarPoint.Win.Spread.CellType.TextCellType
                    columns(FPS_COL_REQUEST_PNSOLD_UOM).Champs = "UOM"
                    columns(FPS_COL_REQUEST_PNSOLD_UOM).HAlign = CellHorizontalAlignment.Left
                    columns(FPS_COL_REQUEST_PNSOLD_UOM).Locked = True

                    columns(FPS_COL_REQUEST_PNSOLD_PRICE).HeaderText = ressource.GetString("Header_Price")
                    columns(FPS_COL_REQUEST_PNSOLD_PRICE).Width = FPS_COLWIDTH_PRICE
                    columns(FPS_COL_REQUEST_PNSOLD_PRICE).Visible = True
                    columns(FPS_COL_REQUEST_PNSOLD_PRICE).CellType = PriceCell
                    ' PRIX is the group's unit selling price as stored on the sales line, not
                    ' converted to another currency.
                    columns(FPS_COL_REQUEST_PNSOLD_PRICE).Champs = "PRIX"
                    columns(FPS_COL_REQUEST_PNSOLD_PRICE).HAlign = CellHorizontalAlignment.Right
                    columns(FPS_COL_REQUEST_PNSOLD_PRICE).Locked = True

                    columns(FPS_COL_REQUEST_PNSOLD_CURRENCY).HeaderText = ressource.GetString("Header_Currency")
                    columns(FPS_COL_REQUEST_PNSOLD_CURRENCY).Width = FPS_COLWIDTH_CURRENCY
                    columns(FPS_COL_REQUEST_PNSOLD_CURRENCY).Visible = True
                    columns(FPS_COL_REQUEST_PNSOLD_CURRENCY).CellType = New FarPoint.Win.Spread.CellType.TextCellType
                    columns(FPS_COL_REQUEST_PNSOLD_CURRENCY).Champs = "DEVISE"
                    columns(FPS_COL_REQUEST_PNSOLD_CURRENCY).HAlign = CellHorizontalAlignment.Left
                    columns(FPS_COL_REQUEST_PNSOLD_CURRENCY).Locked = True

                End If

            Case "TAB_PURCHASING"

                If RDB_POTOCLOSE.Checked Then

                    ' Instanciation de la taille du tableau contenant les colonnes
                    ReDim columns(FPS_COL_REQUEST_POTOCLOSE_CUSTOMER)

                    columns(FPS_COL_REQUEST_POTOCLOSE_NUMDOC).HeaderText = ressource.GetString("Header_Number")
                    columns(FPS_COL_REQUEST_POTOCLOSE_NUMDOC).Width = FPS_COLWIDTH_NUMDOC
                    columns(FPS_COL_REQUEST_POTOCLOSE_NUMDOC).Visible = True
                    columns(FPS_COL_REQUEST_POTOCLOSE_NUMDOC).CellType = New FarPoint.Win.Spread.CellType.TextCellType
                    columns(FPS_COL_REQUEST_POTOCLOSE_NUMDOC).Champs = "NUMDOC"
                    columns(FPS_COL_REQUEST_POTOCLOSE_NUMDOC).HAlign = CellHorizontalAlignment.Left
                    columns(FPS_COL_REQUEST_POTOCLOSE_NUMDOC).Locked = True

                    columns(FPS_COL_REQUEST_POTOCLOSE_VENDOR).HeaderText = ressource.GetString("Header_Vendor")
                    columns(FPS_COL_REQUEST_POTOCLOSE_VENDOR).Width = FPS_COLWIDTH_THIRD
                    columns(FPS_COL_REQUEST_POTOCLOSE_VENDOR).Visible = True
                    columns(FPS_COL_REQUEST_POTOCLOSE_VENDOR).CellType = New FarPoint.Win.Spread.CellType.TextCellType
                    columns(FPS_COL_REQUEST_POTOCLOSE_VENDOR).Champs = "FOUR"
                    columns(FPS_COL_REQUEST_POTOCLOSE_VENDOR).HAlign = CellHorizontalAlignment.Left
                    columns(FPS_COL_REQUEST_POTOCLOSE_VENDOR).Locked = True

                    columns(FPS_COL_REQUEST_POTOCLOSE_PRIORITY).HeaderText = ressource.GetString( _
                        "Header_PriorityLevel")
                    columns(FPS_COL_REQUEST_POTOCLOSE_PRIORITY).Width = FPS_COLWIDTH_PRIORITY
                    columns(FPS_COL_REQUEST_POTOCLOSE_PRIORITY).Visible = True
                    columns(FPS_COL_REQUEST_POTOCLOSE_PRIORITY).CellType = _
                        New FarPoint.Win.Spread.CellType.TextCellType
                    ' CRITICITE is the label from the CRITICITE table, shown under the priority
                    ' header.
                    columns(FPS_COL_REQUEST_POTOCLOSE_PRIORITY).Champs = "CRITICITE"
                    columns(FPS_COL_REQUEST_POTOCLOSE_PRIORITY).HAlign = CellHorizontalAlignment.Left
                    columns(FPS_COL_REQUEST_POTOCLOSE_PRIORITY).Locked = True

                    columns(FPS_COL_REQUEST_POTOCLOSE_STATUS).HeaderText = ressource.GetString("Header_Status")
                    columns(FPS_COL_REQUEST_POTOCLOSE_STATUS).Width = FPS_COLWIDTH_STATUS
                    columns(FPS_COL_REQUEST_POTOCLOSE_STATUS).Visible = True
                    columns(FPS_COL_REQUEST_POTOCLOSE_STATUS).CellType = New FarPoint.Win.Spread.CellType.TextCellType
                    columns(FPS_COL_REQUEST_POTOCLOSE_STATUS).Champs = "STATUT"
                    columns(FPS_COL_REQUEST_POTOCLOSE_STATUS).HAlign = CellHorizontalAlignment.Left
                    columns(FPS_COL_REQUEST_POTOCLOSE_STATUS).Locked = True

                    columns(FPS_COL_REQUEST_POTOCLOSE_TOCLOSEBEFORE).HeaderText = ressource.GetString( _
                        "Header_ToCloseBefore")
                    columns(FPS_COL_REQUEST_POTOCLOSE_TOCLOSEBEFORE).Width = FPS_COLWIDTH_DATE
                    columns(FPS_COL_REQUEST_POTOCLOSE_TOCLOSEBEFORE).Visible = True
                    columns(FPS_COL_REQUEST_POTOCLOSE_TOCLOSEBEFORE).CellType = DateTimeCell
                    ' DATECLOT is the date the query compared with getdate(), so every row shows a
                    ' date of today or earlier.
                    columns(FPS_COL_REQUEST_POTOCLOSE_TOCLOSEBEFORE).Champs = "DATECLOT"
                    columns(FPS_COL_REQUEST_POTOCLOSE_TOCLOSEBEFORE).HAlign = CellHorizontalAlignment.Left
                    columns(FPS_COL_REQUEST_POTOCLOSE_TOCLOSEBEFORE).Locked = True

                    columns(FPS_COL_REQUEST_POTOCLOSE_CUSTOMER).HeaderText = ressource.GetString("Header_Customer")
                    columns(FPS_COL_REQUEST_POTOCLOSE_CUSTOMER).Width = FPS_COLWIDTH_THIRD
                    columns(FPS_COL_REQUEST_POTOCLOSE_CUSTOMER).Visible = True
                    columns(FPS_COL_REQUEST_POTOCLOSE_CUSTOMER).CellType = New FarPoint.Win.Spread.CellType.TextCellType
                    ' Filled by the merge with the second query, not directly by the main query.
                    columns(FPS_COL_REQUEST_POTOCLOSE_CUSTOMER).Champs = "CLIENT"
                    columns(FPS_COL_REQUEST_POTOCLOSE_CUSTOMER).HAlign = CellHorizontalAlignment.Left
                    columns(FPS_COL_REQUEST_POTOCLOSE_CUSTOMER).Locked = True

                ElseIf RDB_PONOTACK.Checked Then

                    ' Instanciation de la taille du tableau contenant les colonnes
                    ReDim columns(FPS_COL_REQUEST_PONOTACK_STATUS)

                    columns(FPS_COL_REQUEST_PONOTACK_NUMDOC).HeaderText = ressource.GetString("Header_Number")
                    columns(FPS_COL_REQUEST_PONOTACK_NUMDOC).Width = FPS_COLWIDTH_NUMDOC
                    columns(FPS_COL_REQUEST_PONOTACK_NUMDOC).Visible = True
                    columns(FPS_COL_REQUEST_PONOTACK_NUMDOC).CellType = New FarPoint.Win.Spread.CellType.TextCellType
                    columns(FPS_COL_REQUEST_PONOTACK_NUMDOC).Champs = "NUMDOC"
                    columns(FPS_COL_REQUEST_PONOTACK_NUMDOC).HAlign = CellHorizontalAlignment.Left
                    columns(FPS_COL_REQUEST_PONOTACK_NUMDOC).Locked = True

                    columns(FPS_COL_REQUEST_PONOTACK_VENDOR).HeaderText = ressource.GetString("Header_Vendor")
                    columns(FPS_COL_REQUEST_PONOTACK_VENDOR).Width = FPS_COLWIDTH_THIRD
                    columns(FPS_COL_REQUEST_PONOTACK_VENDOR).Visible = True
                    columns(FPS_COL_REQUEST_PONOTACK_VENDOR).CellType = New FarPoint.Win.Spread.CellType.TextCellType
                    columns(FPS_COL_REQUEST_PONOTACK_VENDOR).Champs = "FOUR"
                    columns(FPS_COL_REQUEST_PONOTACK_VENDOR).HAlign = CellHorizontalAlignment.Left
                    columns(FPS_COL_REQUEST_PONOTACK_VENDOR).Locked = True

                    columns(FPS_COL_REQUEST_PONOTACK_PRIORITY).HeaderText = ressource.GetString( _
                        "Header_PriorityLevel")
                    columns(FPS_COL_REQUEST_PONOTACK_PRIORITY).Width = FPS_COLWIDTH_PRIORITY
                    columns(FPS_COL_REQUEST_PONOTACK_PRIORITY).Visible = True
                    columns(FPS_COL_REQUEST_PONOTACK_PRIORITY).CellType = New _
                        FarPoint.Win.Spread.CellType.TextCellType
                    columns(FPS_COL_REQUEST_PONOTACK_PRIORITY).Champs = "CRITICITE"
                    columns(FPS_COL_REQUEST_PONOTACK_PRIORITY).HAlign = CellHorizontalAlignment.Left
                    columns(FPS_COL_REQUEST_PONOTACK_PRIORITY).Locked = True

                    columns(FPS_COL_REQUEST_PONOTACK_STATUS).HeaderText = ressource.GetString("Header_Status")
                    columns(FPS_COL_REQUEST_PONOTACK_STATUS).Width = FPS_COLWIDTH_STATUS
                    columns(FPS_COL_REQUEST_PONOTACK_STATUS).Visible = True
                    columns(FPS_COL_REQUEST_PONOTACK_STATUS).CellType = New _
                        FarPoint.Win.Spread.CellType.TextCellType
                    columns(FPS_COL_REQUEST_PONOTACK_STATUS).Champs = "STATUT"
                    columns(FPS_COL_REQUEST_PONOTACK_STATUS).HAlign = CellHorizontalAlignment.Left
                    columns(FPS_COL_REQUEST_PONOTACK_STATUS).Locked = True

                ElseIf RDB_PONOTRECEIVED.Checked Then

                    ' Instanciation de la taille du tableau contenant les colonnes
                    ReDim columns(FPS_COL_REQUEST_PONOTRECEIVED_CUSTOMER)

                    columns(FPS_COL_REQUEST_PONOTRECEIVED_NUMDOC).HeaderText = ressource.GetString("Header_Number")
                    columns(FPS_COL_REQUEST_PONOTRECEIVED_NUMDOC).Width = FPS_COLWIDTH_NUMDOC
                    columns(FPS_COL_REQUEST_PONOTRECEIVED_NUMDOC).Visible = True
                    columns(FPS_COL_REQUEST_PONOTRECEIVED_NUMDOC).CellType = _
                        New FarPoint.Win.Spread.CellType.TextCellType
                    columns(FPS_COL_REQUEST_PONOTRECEIVED_NUMDOC).Champs = "NUMDOC"
                    columns(FPS_COL_REQUEST_PONOTRECEIVED_NUMDOC).HAlign = CellHorizontalAlignment.Left
                    columns(FPS_COL_REQUEST_PONOTRECEIVED_NUMDOC).Locked = True

                    columns(FPS_COL_REQUEST_PONOTRECEIVED_VENDOR).HeaderText = ressource.GetString("Header_Vendor")
                    columns(FPS_COL_REQUEST_PONOTRECEIVED_VENDOR).Width = FPS_COLWIDTH_THIRD
                    columns(FPS_COL_REQUEST_PONOTRECEIVED_VENDOR).Visible = True
                    columns(FPS_COL_REQUEST_PONOTRECEIVED_VENDOR).CellType = _
                        New FarPoint.Win.Spread.CellType.TextCellType
                    columns(FPS_COL_REQUEST_PONOTRECEIVED_VENDOR).Champs = "FOUR"
                    columns(FPS_COL_REQUEST_PONOTRECEIVED_VENDOR).HAlign = CellHorizontalAlignment.Left
                    columns(FPS_COL_REQUEST_PONOTRECEIVED_VENDOR).Locked = True

                    columns(FPS_COL_REQUEST_PONOTRECEIVED_PRIORITY).HeaderText = ressource.GetString( _
                        "Header_PriorityLevel")
                    columns(FPS_COL_REQUEST_PONOTRECEIVED_PRIORITY).Width = FPS_COLWIDTH_PRIORITY
                    columns(FPS_COL_REQUEST_PONOTRECEIVED_PRIORITY).Visible = True
                    columns(FPS_COL_REQUEST_PONOTRECEIVED_PRIORITY).CellType = _
                        New FarPoint.Win.Spread.CellType.TextCellType
                    columns(FPS_COL_REQUEST_PONOTRECEIVED_PRIORITY).Champs = "CRITICITE"
                    columns(FPS_COL_REQUEST_PONOTRECEIVED_PRIORITY).HAlign = CellHorizontalAlignment.Left
                    columns(FPS_COL_REQUEST_PONOTRECEIVED_PRIORITY).Locked = True

                    columns(FPS_COL_REQUEST_PONOTRECEIVED_STATUS).HeaderText = ressource.GetString("Header_Status")
                    columns(FPS_COL_REQUEST_PONOTRECEIVED_STATUS).Width = FPS_COLWIDTH_STATUS
                    columns(FPS_COL_REQUEST_PONOTRECEIVED_STATUS).Visible = True
                    columns(FPS_COL_REQUEST_PONOTRECEIVED_STATUS).CellType = _
                        New FarPoint.Win.Spread.CellType.TextCellType
                    columns(FPS_COL_REQUEST_PONOTRECEIVED_STATUS).Champs = "STATUT"
                    columns(FPS_COL_REQUEST_PONOTRECEIVED_STATUS).HAlign = CellHorizontalAlignment.Left
                    columns(FPS_COL_REQUEST_PONOTRECEIVED_STATUS).Locked = True

                    columns(FPS_COL_REQUEST_PONOTRECEIVED_REQUISITION).HeaderText = ressource.GetString( _
                        "Header_RequisitionNumber")
                    columns(FPS_COL_REQUEST_PONOTRECEIVED_REQUISITION).Width = FPS_COLWIDTH_NUMDOC
                    columns(FPS_COL_REQUEST_PONOTRECEIVED_REQUISITION).Visible = True
                    columns(FPS_COL_REQUEST_PONOTRECEIVED_REQUISITION).CellType = _
                        New FarPoint.Win.Spread.CellType.TextCellType
                    ' REQUISITION is CMDCLIENT.NUMDOC of the linked sales line; it is null when a
                    ' line has no sales line.
                    columns(FPS_COL_REQUEST_PONOTRECEIVED_REQUISITION).Champs = "REQUISITION"
                    columns(FPS_COL_REQUEST_PONOTRECEIVED_REQUISITION).HAlign = CellHorizontalAlignment.Left
                    columns(FPS_COL_REQUEST_PONOTRECEIVED_REQUISITION).Locked = True

                    columns(FPS_COL_REQUEST_PONOTRECEIVED_CUSTOMER).HeaderText = ressource.GetString("Header_Customer")
                    columns(FPS_COL_REQUEST_PONOTRECEIVED_CUSTOMER).Width = FPS_COLWIDTH_THIRD
                    columns(FPS_COL_REQUEST_PONOTRECEIVED_CUSTOMER).Visible = True
                    columns(FPS_COL_REQUEST_PONOTRECEIVED_CUSTOMER).CellType = _
                        New FarPoint.Win.Spread.CellType.TextCellType
                    columns(FPS_COL_REQUEST_PONOTRECEIVED_CUSTOMER).Champs = "CLIENT"
                    columns(FPS_COL_REQUEST_PONOTRECEIVED_CUSTOMER).HAlign = CellHorizontalAlignment.Left
                    columns(FPS_COL_REQUEST_PONOTRECEIVED_CUSTOMER).Locked = True

                ElseIf RDB_RESTOCKING.Checked Then

                    ' Instanciation de la taille du tableau contenant les colonnes
                    ReDim columns(FPS_COL_REQUEST_RESTOCKING_PRICEDATE)

                    columns(FPS_COL_REQUEST_RESTOCKING_PN).HeaderText = ressource.GetString("Header_PartNumber")
                    columns(FPS_COL_REQUEST_RESTOCKING_PN).Width = FPS_COLWIDTH_PN
                    columns(FPS_COL_REQUEST_RESTOCKING_PN).Visible = True
                    columns(FPS_COL_REQUEST_RESTOCKING_PN).CellType = New FarPoint.Win.Spread.CellType.TextCellType
                    columns(FPS_COL_REQUEST_RESTOCKING_PN).Champs = "PN"
                    columns(FPS_COL_REQUEST_RESTOCKING_PN).HAlign = CellHorizontalAlignment.Left
                    columns(FPS_COL_REQUEST_RESTOCKING_PN).Locked = True

                    columns(FPS_COL_REQUEST_RESTOCKING_DESCRIPTION).HeaderText = ressource.GetString( _
                        "Header_Description")
                    columns(FPS_COL_REQUEST_RESTOCKING_DESCRIPTION).Width = FPS_COLWIDTH_DESCRIPTION
                    columns(FPS_COL_REQUEST_RESTOCKING_DESCRIPTION).Visible = True
                    columns(FPS_COL_REQUEST_RESTOCKING_DESCRIPTION).CellType = New _
                        FarPoint.Win.Spread.CellType.TextCellType
                    columns(FPS_COL_REQUEST_RESTOCKING_DESCRIPTION).Champs = "DESCRIPTION"
                    columns(FPS_COL_REQUEST_RESTOCKING_DESCRIPTION).HAlign = CellHorizontalAlignment.Left
                    columns(FPS_COL_REQUEST_RESTOCKING_DESCRIPTION).Locked = True

                    columns(FPS_COL_REQUEST_RESTOCKING_STOCKQTY).HeaderText = ressource.GetString( _
                        "Header_StockQty")
                    columns(FPS_COL_REQUEST_RESTOCKING_STOCKQTY).Width = FPS_COLWIDTH_QTY
                    columns(FPS_COL_REQUEST_RESTOCKING_STOCKQTY).Visible = True
                    columns(FPS_COL_REQUEST_RESTOCKING_STOCKQTY).CellType = _
                        New FarPoint.Win.Spread.CellType.NumberCellType
                    ' The stock, minimum, maximum and reorder quantities are the four values
                    ' compared in the restocking WHERE clause.
                    columns(FPS_COL_REQUEST_RESTOCKING_STOCKQTY).Champs = "QTESTOCK"
                    columns(FPS_COL_REQUEST_RESTOCKING_STOCKQTY).HAlign = CellHorizontalAlignment.Left
                    columns(FPS_COL_REQUEST_RESTOCKING_STOCKQTY).Locked = True

                    columns(FPS_COL_REQUEST_RESTOCKING_MINQTY).HeaderText = ressource.GetString("Header_StockMinQty")
                    columns(FPS_COL_REQUEST_RESTOCKING_MINQTY).Width = FPS_COLWIDTH_QTY
                    columns(FPS_COL_REQUEST_RESTOCKING_MINQTY).Visible = True
                    columns(FPS_COL_REQUEST_RESTOCKING_MINQTY).CellType = _
                        New FarPoint.Win.Spread.CellType.NumberCellType
                    columns(FPS_COL_REQUEST_RESTOCKING_MINQTY).Champs = "QTEMINI"
                    columns(FPS_COL_REQUEST_RESTOCKING_MINQTY).HAlign = CellHorizontalAlignment.Left
                    columns(FPS_COL_REQUEST_RESTOCKING_MINQTY).Locked = True

                    columns(FPS_COL_REQUEST_RESTOCKING_MAXQTY).HeaderText = ressource.GetString("Header_StockMaxQty")
                    columns(FPS_COL_REQUEST_RESTOCKING_MAXQTY).Width = FPS_COLWIDTH_QTY
                    columns(FPS_COL_REQUEST_RESTOCKING_MAXQTY).Visible = True
                    columns(FPS_COL_REQUEST_RESTOCKING_MAXQTY).CellType = _
                        New FarPoint.Win.Spread.CellType.NumberCellType
                    columns(FPS_COL_REQUEST_RESTOCKING_MAXQTY).Champs = "QTEMAXI"
                    columns(FPS_COL_REQUEST_RESTOCKING_MAXQTY).HAlign = CellHorizontalAlignment.Left
                    columns(FPS_COL_REQUEST_RESTOCKING_MAXQTY).Locked = True

                    columns(FPS_COL_REQUEST_RESTOCKING_PROCQTY).HeaderText = ressource.GetString("Header_ProcQty")
                    columns(FPS_COL_REQUEST_RESTOCKING_PROCQTY).Width = FPS_COLWIDTH_QTY
                    columns(FPS_COL_REQUEST_RESTOCKING_PROCQTY).Visible = True
                    columns(FPS_COL_REQUEST_RESTOCKING_PROCQTY).CellType = _
                        New FarPoint.Win.Spread.CellType.NumberCellType
                    columns(FPS_COL_REQUEST_RESTOCKING_PROCQTY).Champs = "QTEREAPPRO"
                    columns(FPS_COL_REQUEST_RESTOCKING_PROCQTY).HAlign = CellHorizontalAlignment.Left
                    columns(FPS_COL_REQUEST_RESTOCKING_PROCQTY).Locked = True

                    columns(FPS_COL_REQUEST_RESTOCKING_UOM).HeaderText = ressource.GetString("Header_UOM")
                    columns(FPS_COL_REQUEST_RESTOCKING_UOM).Width = FPS_COLWIDTH_UOM
                    columns(FPS_COL_REQUEST_RESTOCKING_UOM).Visible = True
                    columns(FPS_COL_REQUEST_RESTOCKING_UOM).CellType = New FarPoint.Win.Spread.CellType.TextCellType
                    columns(FPS_COL_REQUEST_RESTOCKING_UOM).Champs = "UOM"
                    columns(FPS_COL_REQUEST_RESTOCKING_UOM).HAlign = CellHorizontalAlignment.Left
                    columns(FPS_COL_REQUEST_RESTOCKING_UOM).Locked = True

                    columns(FPS_COL_REQUEST_RESTOCKING_VENDOR).HeaderText = ressource.GetString("Header_Vendor")
                    columns(FPS_COL_REQUEST_RESTOCKING_VENDOR).Width = FPS_COLWIDTH_THIRD
                    columns(FPS_COL_REQUEST_RESTOCKING_VENDOR).Visible = True
                    columns(FPS_COL_REQUEST_RESTOCKING_VENDOR).CellType = New FarPoint.Win.Spread.CellType.TextCellType
                    columns(FPS_COL_REQUEST_RESTOCKING_VENDOR).Champs = "FOUR"
                    columns(FPS_COL_REQUEST_RESTOCKING_VENDOR).HAlign = CellHorizontalAlignment.Left
                    columns(FPS_COL_REQUEST_RESTOCKING_VENDOR).Locked = True

                    columns(FPS_COL_REQUEST_RESTOCKING_PURCHASEUOM).HeaderText = ressource.GetString( _
                        "Header_PurchaseUOM")
                    columns(FPS_COL_REQUEST_RESTOCKING_PURCHASEUOM).Width = FPS_COLWIDTH_UOM
                    columns(FPS_COL_REQUEST_RESTOCKING_PURCHASEUOM).Visible = True
                    columns(FPS_COL_REQUEST_RESTOCKING_PURCHASEUOM).CellType = _
                        New FarPoint.Win.Spread.CellType.TextCellType
                    columns(FPS_COL_REQUEST_RESTOCKING_PURCHASEUOM).Champs = "UOMA"
                    columns(FPS_COL_REQUEST_RESTOCKING_PURCHASEUOM).HAlign = CellHorizontalAlignment.Left
                    columns(FPS_COL_REQUEST_RESTOCKING_PURCHASEUOM).Locked = True

                    columns(FPS_COL_REQUEST_RESTOCKING_COND).HeaderText = ressource.GetString("Header_Cond")
                    columns(FPS_COL_REQUEST_RESTOCKING_COND).Width = FPS_COLWIDTH_CD
                    columns(FPS_COL_REQUEST_RESTOCKING_COND).Visible = True
                    columns(FPS_COL_REQUEST_RESTOCKING_COND).CellType = New FarPoint.Win.Spread.CellType.TextCellType
                    columns(FPS_COL_REQUEST_RESTOCKING_COND).Champs = "COND"
                    columns(FPS_COL_REQUEST_RESTOCKING_COND).HAlign = CellHorizontalAlignment.Left
                    columns(FPS_COL_REQUEST_RESTOCKING_COND).Locked = True

                    columns(FPS_COL_REQUEST_RESTOCKING_PRICE).HeaderText = ressource.GetString("Header_Price")
                    columns(FPS_COL_REQUEST_RESTOCKING_PRICE).Width = FPS_COLWIDTH_PRICE
                    columns(FPS_COL_REQUEST_RESTOCKING_PRICE).Visible = True
                    ' Uses GeneralCellType rather than PriceCell because the query turns PRIX into
                    ' text that holds either the price or 'TBA'.
                    columns(FPS_COL_REQUEST_RESTOCKING_PRICE).CellType = New _
                        FarPoint.Win.Spread.CellType.GeneralCellType
                    columns(FPS_COL_REQUEST_RESTOCKING_PRICE).Champs = "PRIX"
                    columns(FPS_COL_REQUEST_RESTOCKING_PRICE).HAlign = CellHorizontalAlignment.Right
                    columns(FPS_COL_REQUEST_RESTOCKING_PRICE).Locked = True

                    columns(FPS_COL_REQUEST_RESTOCKING_CURRENCY).HeaderText = ressource.GetString("Header_Currency")
                    columns(FPS_COL_REQUEST_RESTOCKING_CURRENCY).Width = FPS_COLWIDTH_CURRENCY
                    columns(FPS_COL_REQUEST_RESTOCKING_CURRENCY).Visible = True
                    columns(FPS_COL_REQUEST_RESTOCKING_CURRENCY).CellType = _
                        New FarPoint.Win.Spread.CellType.TextCellType
                    ' Shows 'TBA' whenever the price is dated before 1 January of the current
                    ' year.
                    columns(FPS_COL_REQUEST_RESTOCKING_CURRENCY).Champs = "DEVISE"
                    columns(FPS_COL_REQUEST_RESTOCKING_CURRENCY).HAlign = CellHorizontalAlignment.Left
                    columns(FPS_COL_REQUEST_RESTOCKING_CURRENCY).Locked = True

                    columns(FPS_COL_REQUEST_RESTOCKING_PRICEDATE).HeaderText = ressource.GetString("Header_PriceDate")
                    columns(FPS_COL_REQUEST_RESTOCKING_PRICEDATE).Width = FPS_COLWIDTH_DATE
                    columns(FPS_COL_REQUEST_RESTOCKING_PRICEDATE).Visible = True
                    columns(FPS_COL_REQUEST_RESTOCKING_PRICEDATE).CellType = DateTimeCell
                    ' DATEPRIX is the date the query tested to choose between the price and 'TBA'.
                    columns(FPS_COL_REQUEST_RESTOCKING_PRICEDATE).Champs = "DATEPRIX"
                    columns(FPS_COL_REQUEST_RESTOCKING_PRICEDATE).HAlign = CellHorizontalAlignment.Left
                    columns(FPS_COL_REQUEST_RESTOCKING_PRICEDATE).Locked = True

                End If

            Case "TAB_STORE"

                If RDB_PNWITHEXPDATE.Checked Then

                    ' Instanciation de la taille du tableau contenant les colonnes
                    ReDim columns(FPS_COL_REQUEST_PNWITHEXPDATE_LOCATION)

                    ' The expiry query lists receipt lines of the outlet's stores that carry an
                    ' expiry date and are not fully issued. The summed LGNS.QTEUOMBASE of their
                    ' outputs (0 when there are none) must be below LGNE.QTEUOMBASE. So 10
                    ' received and 4 issued is listed, while 10 received and 10 issued is not.
                    columns(FPS_COL_REQUEST_PNWITHEXPDATE_PN).HeaderText = ressource.GetString("Header_PartNumber")
                    columns(FPS_COL_REQUEST_PNWITHEXPDATE_PN).Width = FPS_COLWIDTH_PN
                    columns(FPS_COL_REQUEST_PNWITHEXPDATE_PN).Visible = True
                    columns(FPS_COL_REQUEST_PNWITHEXPDATE_PN).CellType = New FarPoint.Win.Spread.CellType.TextCellType
                    columns(FPS_COL_REQUEST_PNWITHEXPDATE_PN).Champs = "PN"
                    columns(FPS_COL_REQUEST_PNWITHEXPDATE_PN).HAlign = CellHorizontalAlignment.Left
                    columns(FPS_COL_REQUEST_PNWITHEXPDATE_PN).Locked = True

                    columns(FPS_COL_REQUEST_PNWITHEXPDATE_DESCRIPTION).HeaderText = ressource.GetString( _
                        "Header_Description")
                    columns(FPS_COL_REQUEST_PNWITHEXPDATE_DESCRIPTION).Width = FPS_COLWIDTH_DESCRIPTION
                    columns(FPS_COL_REQUEST_PNWITHEXPDATE_DESCRIPTION).Visible = True
                    columns(FPS_COL_REQUEST_PNWITHEXPDATE_DESCRIPTION).CellType = New _
                        FarPoint.Win.Spread.CellType.TextCellType
                    columns(FPS_COL_REQUEST_PNWITHEXPDATE_DESCRIPTION).Champs = "DESCRIPTION"
                    columns(FPS_COL_REQUEST_PNWITHEXPDATE_DESCRIPTION).HAlign = CellHorizontalAlignment.Left
                    columns(FPS_COL_REQUEST_PNWITHEXPDATE_DESCRIPTION).Locked = True

                    columns(FPS_COL_REQUEST_PNWITHEXPDATE_QTY).HeaderText = ressource.GetString("Header_Qty")
                    columns(FPS_COL_REQUEST_PNWITHEXPDATE_QTY).Width = FPS_COLWIDTH_QTY
                    columns(FPS_COL_REQUEST_PNWITHEXPDATE_QTY).Visible = True
                    columns(FPS_COL_REQUEST_PNWITHEXPDATE_QTY).CellType = New FarPoint.Win.Spread.CellType.TextCellType
                    columns(FPS_COL_REQUEST_PNWITHEXPDATE_QTY).Champs = "QTE"
                    columns(FPS_COL_REQUEST_PNWITHEXPDATE_QTY).HAlign = CellHorizontalAlignment.Left
                    columns(FPS_COL_REQUEST_PNWITHEXPDATE_QTY).Locked = True

                    columns(FPS_COL_REQUEST_PNWITHEXPDATE_UOM).HeaderText = ressource.GetString("Header_UOM")
                    columns(FPS_COL_REQUEST_PNWITHEXPDATE_UOM).Width = FPS_COLWIDTH_UOM
                    columns(FPS_COL_REQUEST_PNWITHEXPDATE_UOM).Visible = True
                    columns(FPS_COL_REQUEST_PNWITHEXPDATE_UOM).CellType = New FarPoint.Win.Spread.CellType.TextCellType
                    columns(FPS_COL_REQUEST_PNWITHEXPDATE_UOM).Champs = "UOM"
                    columns(FPS_COL_REQUEST_PNWITHEXPDATE_UOM).HAlign = CellHorizontalAlignment.Left
                    columns(FPS_COL_REQUEST_PNWITHEXPDATE_UOM).Locked = True

                    columns(FPS_COL_REQUEST_PNWITHEXPDATE_STORE).HeaderText = ressource.GetString("Header_Store")
                    columns(FPS_COL_REQUEST_PNWITHEXPDATE_STORE).Width = FPS_COLWIDTH_THIRD
                    columns(FPS_COL_REQUEST_PNWITHEXPDATE_STORE).Visible = True
                    columns(FPS_COL_REQUEST_PNWITHEXPDATE_STORE).CellType = _
                        New FarPoint.Win.Spread.CellType.TextCellType
                    ' DEPOT is the store code and name joined with ' - ' in the query.
                    columns(FPS_COL_REQUEST_PNWITHEXPDATE_STORE).Champs = "DEPOT"
                    columns(FPS_COL_REQUEST_PNWITHEXPDATE_STORE).HAlign = CellHorizontalAlignment.Left
                    columns(FPS_COL_REQUEST_PNWITHEXPDATE_STORE).Locked = True

                    columns(FPS_COL_REQUEST_PNWITHEXPDATE_SN).HeaderText = ressource.GetString("Header_SN")
                    columns(FPS_COL_REQUEST_PNWITHEXPDATE_SN).Width = FPS_COLWIDTH_SN
                    columns(FPS_COL_REQUEST_PNWITHEXPDATE_SN).Visible = True
                    columns(FPS_COL_REQUEST_PNWITHEXPDATE_SN).CellType = New FarPoint.Win.Spread.CellType.TextCellType
                    columns(FPS_COL_REQUEST_PNWITHEXPDATE_SN).Champs = "SN"
                    columns(FPS_COL_REQUEST_PNWITHEXPDATE_SN).HAlign = CellHorizontalAlignment.Left
                    columns(FPS_COL_REQUEST_PNWITHEXPDATE_SN).Locked = True

                    columns(FPS_COL_REQUEST_PNWITHEXPDATE_BN).HeaderText = ressource.GetString("Header_BN")
                    columns(FPS_COL_REQUEST_PNWITHEXPDATE_BN).Width = FPS_COLWIDTH_BN
                    columns(FPS_COL_REQUEST_PNWITHEXPDATE_BN).Visible = True
                    columns(FPS_COL_REQUEST_PNWITHEXPDATE_BN).CellType = New FarPoint.Win.Spread.CellType.TextCellType
                    columns(FPS_COL_REQUEST_PNWITHEXPDATE_BN).Champs = "BN"
                    columns(FPS_COL_REQUEST_PNWITHEXPDATE_BN).HAlign = CellHorizontalAlignment.Left
                    columns(FPS_COL_REQUEST_PNWITHEXPDATE_BN).Locked = True

                    columns(FPS_COL_REQUEST_PNWITHEXPDATE_EXPDATE).HeaderText = ressource.GetString("Header_ExpDate")
                    columns(FPS_COL_REQUEST_PNWITHEXPDATE_EXPDATE).Width = FPS_COLWIDTH_DATE
                    columns(FPS_COL_REQUEST_PNWITHEXPDATE_EXPDATE).Visible = True
                    columns(FPS_COL_REQUEST_PNWITHEXPDATE_EXPDATE).CellType = DateTimeCell
                    ' DATEPEREMPTION is never null here, because the query excludes lines without
                    ' one.
                    columns(FPS_COL_REQUEST_PNWITHEXPDATE_EXPDATE).Champs = "DATEPEREMPTION"
                    columns(FPS_COL_REQUEST_PNWITHEXPDATE_EXPDATE).HAlign = CellHorizontalAlignment.Left
                    columns(FPS_COL_REQUEST_PNWITHEXPDATE_EXPDATE).Locked = True

                    columns(FPS_COL_REQUEST_PNWITHEXPDATE_LOCATION).HeaderText = ressource.GetString("Header_Location")
                    columns(FPS_COL_REQUEST_PNWITHEXPDATE_LOCATION).Width = FPS_COLWIDTH_LOCATION
                    columns(FPS_COL_REQUEST_PNWITHEXPDATE_LOCATION).Visible = True
                    columns(FPS_COL_REQUEST_PNWITHEXPDATE_LOCATION).CellType = _
                        New FarPoint.Win.Spread.CellType.TextCellType
                    columns(FPS_COL_REQUEST_PNWITHEXPDATE_LOCATION).Champs = "LOCALISATION"
                    columns(FPS_COL_REQUEST_PNWITHEXPDATE_LOCATION).HAlign = CellHorizontalAlignment.Left
                    columns(FPS_COL_REQUEST_PNWITHEXPDATE_LOCATION).Locked = True

                ElseIf RDB_FREELOCATION.Checked Then

                    ' Instanciation de la taille du tableau contenant les colonnes
                    ReDim columns(FPS_COL_REQUEST_FREELOCATION_DESCRIPTION)

                    ' The free-location query lists STOCK rows of the outlet's stores whose stock
                    ' and ordered quantities are both 0 or null, sorted by location label. A
                    ' location therefore appears once for each part it holds.
                    columns(FPS_COL_REQUEST_FREELOCATION_LOCATION).HeaderText = ressource.GetString("Header_Location")
                    columns(FPS_COL_REQUEST_FREELOCATION_LOCATION).Width = FPS_COLWIDTH_LOCATION
                    columns(FPS_COL_REQUEST_FREELOCATION_LOCATION).Visible = True
                    columns(FPS_COL_REQUEST_FREELOCATION_LOCATION).CellType = _
                        New FarPoint.Win.Spread.CellType.TextCellType
                    columns(FPS_COL_REQUEST_FREELOCATION_LOCATION).Champs = "LOCALISATION"
                    columns(FPS_COL_REQUEST_FREELOCATION_LOCATION).HAlign = CellHorizontalAlignment.Left
                    columns(FPS_COL_REQUEST_FREELOCATION_LOCATION).Locked = True

                    columns(FPS_COL_REQUEST_FREELOCATION_STORE).HeaderText = ressource.GetString("Header_Store")
                    columns(FPS_COL_REQUEST_FREELOCATION_STORE).Width = FPS_COLWIDTH_THIRD
                    columns(FPS_COL_REQUEST_FREELOCATION_STORE).Visible = True
                    columns(FPS_COL_REQUEST_FREELOCATION_STORE).CellType = _
                        New FarPoint.Win.Spread.CellType.TextCellType
                    columns(FPS_COL_REQUEST_FREELOCATION_STORE).Champs = "DEPOT"
                    columns(FPS_COL_REQUEST_FREELOCATION_STORE).HAlign = CellHorizontalAlignment.Left
                    columns(FPS_COL_REQUEST_FREELOCATION_STORE).Locked = True

                    columns(FPS_COL_REQUEST_FREELOCATION_PN).HeaderText = ressource.GetString("Header_PartNumber")
                    columns(FPS_COL_REQUEST_FREELOCATION_PN).Width = FPS_COLWIDTH_PN
                    columns(FPS_COL_REQUEST_FREELOCATION_PN).Visible = True
                    columns(FPS_COL_REQUEST_FREELOCATION_PN).CellType = New FarPoint.Win.Spread.CellType.TextCellType
                    columns(FPS_COL_REQUEST_FREELOCATION_PN).Champs = "PN"
                    columns(FPS_COL_REQUEST_FREELOCATION_PN).HAlign = CellHorizontalAlignment.Left
                    columns(FPS_COL_REQUEST_FREELOCATION_PN).Locked = True

                    columns(FPS_COL_REQUEST_FREELOCATION_DESCRIPTION).HeaderText = ressource.GetString( _
                        "Header_Description")
                    columns(FPS_COL_REQUEST_FREELOCATION_DESCRIPTION).Width = FPS_COLWIDTH_DESCRIPTION
                    columns(FPS_COL_REQUEST_FREELOCATION_DESCRIPTION).Visible = True
                    columns(FPS_COL_REQUEST_FREELOCATION_DESCRIPTION).CellType = New _
                        FarPoint.Win.Spread.CellType.TextCellType
                    columns(FPS_COL_REQUEST_FREELOCATION_DESCRIPTION).Champs = "DESCRIPTION"
                    columns(FPS_COL_REQUEST_FREELOCATION_DESCRIPTION).HAlign = CellHorizontalAlignment.Left
                    columns(FPS_COL_REQUEST_FREELOCATION_DESCRIPTION).Locked = True

                ElseIf RDB_DELIVERY.Checked Then

                    ' Instanciation de la taille du tableau contenant les colonnes
                    ReDim columns(FPS_COL_REQUEST_DELIVERYNOTE_CUSTOMSDATE)

                    ' The delivery query lists every EXP record of the outlet, sorted by AWB, with
                    ' no date filter.
                    columns(FPS_COL_REQUEST_DELIVERYNOTE_AWB).HeaderText = ressource.GetString("Header_AWB")
                    columns(FPS_COL_REQUEST_DELIVERYNOTE_AWB).Width = FPS_COLWIDTH_AWB
                    columns(FPS_COL_REQUEST_DELIVERYNOTE_AWB).Visible = True
                    columns(FPS_COL_REQUEST_DELIVERYNOTE_AWB).CellType = New FarPoint.Win.Spread.CellType.TextCellType
                    columns(FPS_COL_REQUEST_DELIVERYNOTE_AWB).Champs = "AWB"
                    columns(FPS_COL_REQUEST_DELIVERYNOTE_AWB).HAlign = CellHorizontalAlignment.Left
                    columns(FPS_COL_REQUEST_DELIVERYNOTE_AWB).Locked = True

                    columns(FPS_COL_REQUEST_DELIVERYNOTE_NUMDOC).HeaderText = ressource.GetString("Header_Number")
                    columns(FPS_COL_REQUEST_DELIVERYNOTE_NUMDOC).Width = FPS_COLWIDTH_NUMDOC
                    columns(FPS_COL_REQUEST_DELIVERYNOTE_NUMDOC).Visible = True
                    columns(FPS_COL_REQUEST_DELIVERYNOTE_NUMDOC).CellType = New FarPoint.Win.Spread.CellType.TextCellType
                    columns(FPS_COL_REQUEST_DELIVERYNOTE_NUMDOC).Champs = "NUMDOC"
                    columns(FPS_COL_REQUEST_DELIVERYNOTE_NUMDOC).HAlign = CellHorizontalAlignment.Left
                    columns(FPS_COL_REQUEST_DELIVERYNOTE_NUMDOC).Locked = True

                    columns(FPS_COL_REQUEST_DELIVERYNOTE_CUSTOMER).HeaderText = ressource.GetString("Header_Customer")
                    columns(FPS_COL_REQUEST_DELIVERYNOTE_CUSTOMER).Width = FPS_COLWIDTH_THIRD
                    columns(FPS_COL_REQUEST_DELIVERYNOTE_CUSTOMER).Visible = True
                    columns(FPS_COL_REQUEST_DELIVERYNOTE_CUSTOMER).CellType = _
                        New FarPoint.Win.Spread.CellType.TextCellType
                    ' CLIENT comes through LEFT JOINs, so a shipment without a sales order shows
                    ' an empty customer.
                    columns(FPS_COL_REQUEST_DELIVERYNOTE_CUSTOMER).Champs = "CLIENT"
                    columns(FPS_COL_REQUEST_DELIVERYNOTE_CUSTOMER).HAlign = CellHorizontalAlignment.Left
                    columns(FPS_COL_REQUEST_DELIVERYNOTE_CUSTOMER).Locked = True

                    columns(FPS_COL_REQUEST_DELIVERYNOTE_CUSTOMERREF).HeaderText = ressource.GetString( _
                        "Header_CustomerRef")
                    columns(FPS_COL_REQUEST_DELIVERYNOTE_CUSTOMERREF).Width = FPS_COLWIDTH_NUMDOC
                    columns(FPS_COL_REQUEST_DELIVERYNOTE_CUSTOMERREF).Visible = True
                    columns(FPS_COL_REQUEST_DELIVERYNOTE_CUSTOMERREF).CellType = _
                        New FarPoint.Win.Spread.CellType.TextCellType
                    columns(FPS_COL_REQUEST_DELIVERYNOTE_CUSTOMERREF).Champs = "REFCLIENT"
                    columns(FPS_COL_REQUEST_DELIVERYNOTE_CUSTOMERREF).HAlign = CellHorizontalAlignment.Left
                    columns(FPS_COL_REQUEST_DELIVERYNOTE_CUSTOMERREF).Locked = True

                    columns(FPS_COL_REQUEST_DELIVERYNOTE_CUSTOMS).HeaderText = ressource.GetString("Header_EX1EUR1")
                    columns(FPS_COL_REQUEST_DELIVERYNOTE_CUSTOMS).Width = FPS_COLWIDTH_NUMDOC
                    columns(FPS_COL_REQUEST_DELIVERYNOTE_CUSTOMS).Visible = True
                    columns(FPS_COL_REQUEST_DELIVERYNOTE_CUSTOMS).CellType = _
                        New FarPoint.Win.Spread.CellType.TextCellType
                    columns(FPS_COL_REQUEST_DELIVERYNOTE_CUSTOMS).Champs = "EX1EUR1"
                    columns(FPS_COL_REQUEST_DELIVERYNOTE_CUSTOMS).HAlign = CellHorizontalAlignment.Left
                    columns(FPS_COL_REQUEST_DELIVERYNOTE_CUSTOMS).Locked = True

                    columns(FPS_COL_REQUEST_DELIVERYNOTE_CUSTOMSDATE).HeaderText = ressource.GetString( _
                        "Header_CustomsDate")
                    columns(FPS_COL_REQUEST_DELIVERYNOTE_CUSTOMSDATE).Width = FPS_COLWIDTH_DATE
                    columns(FPS_COL_REQUEST_DELIVERYNOTE_CUSTOMSDATE).Visible = True
                    columns(FPS_COL_REQUEST_DELIVERYNOTE_CUSTOMSDATE).CellType = DateTimeCell
                    columns(FPS_COL_REQUEST_DELIVERYNOTE_CUSTOMSDATE).Champs = "DATEDOCDOUANE"
                    columns(FPS_COL_REQUEST_DELIVERYNOTE_CUSTOMSDATE).HAlign = CellHorizontalAlignment.Left
                    columns(FPS_COL_REQUEST_DELIVERYNOTE_CUSTOMSDATE).Locked = True

                End If

            ' A case with no body leaves columns as Nothing. InitSpread is then skipped and the
            ' grid keeps whatever layout it had.
            Case "TAB_ACCOUTING"

        End Select

        ' Initialisation du spread
        If Not columns Is Nothing Then InitSpread(FPS_RESULT, columns, 0, FarPoint.Win.Spread.OperationMode.ExtendedSelect, 18, True)

    End Sub

    ''' <summary>
    ''' Adds the Excel export entry for FPS_RESULT to MenuExtender1; called once from Load.
    ''' </summary>
    Private Sub AjouteMenuItemExportFichierExcel()

        AjouteExportFichierExcel(FPS_RESULT, MenuExtender1)

    End Sub

    ''' <summary>
    ''' Fills the currency and outlet combos from web services. Each load has its own Try, so a SOAP
    ''' failure on currencies still lets the outlets load. Only SoapException is caught; any other
    ''' exception goes on to the caller. The outlet value becomes the site filter of every query,
    ''' and the currency value becomes the ConversionDevise target of the requisition query.
    ''' </summary>
    Private Sub InitCombos()

        ' Chargement des monnaies
        Dim dat As New DataSet

        Try

            ' The currency list comes back as a DataSet whose first table holds LIBELLE and
            ' IDDEVISE.
            dat = webGeneralData.getListe(RSGeneralData.TypeParametre.DEVISE)

            ' Association des données à la liste déroulante monnaie
            Me.CBX_CURRENCY.DisplayMember = "LIBELLE"
            ' DisplayMember and ValueMember are set before DataSource, so the combo binds with
            ' those members from the start and SelectedValue yields IDDEVISE, the number pasted
            ' into the requisition SQL.
            Me.CBX_CURRENCY.ValueMember = "IDDEVISE"
            Me.CBX_CURRENCY.DataSource = dat.Tables(0)

        Catch ex As Web.Services.Protocols.SoapException
            ' The error dialog shows a translated message together with the SOAP message and stack
            ' trace.
            Dim FRM As New FRM_Erreur(ressource.GetString("Error_GettingCurrenciesList"), _
                                      ex.Message & vbCr & ex.StackTrace, _
                                      ressource.GetString("Title_CurrenciesList"), FRM_Erreur.MessageErreurIcone.Error)
            FRM.ShowDialog()
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
            FRM.Dispose()
        End Try

        ' Chargement des sites
        Try

            ' getListeCombo(True) returns the outlet list with SITE and IDSITE columns.
            dat = webSite.getListeCombo(True)

            ' Association des données à la liste déroulante site
            Me.CBX_OUTLET.DisplayMember = "SITE"
            Me.CBX_OUTLET.ValueMember = "IDSITE"
            ' Every branch of BTN_EXECUTE_Click reads CBX_OUTLET.SelectedValue, which is IDSITE
            ' through this binding.
            Me.CBX_OUTLET.DataSource = dat.Tables(0)

        Catch ex As Web.Services.Protocols.SoapException
            Dim FRM As New FRM_Erreur(ressource.GetString("Error_GettingSitesList"), _
                                      ex.Message & vbCr & ex.StackTrace, _
                                      ressource.GetString("Title_SitesList"), FRM_Erreur.MessageErreurIcone.Error)
            FRM.ShowDialog()
            FRM.Dispose()
        End Try

        ' Only the local reference is cleared; both combos keep their DataTables through
        ' DataSource.
        dat = Nothing

    End Sub

    ''' <summary>
    ''' Copies the grid's date format to the From/To pickers; a picker uses CustomFormat only when
    ''' its Format is Custom. The PN sold query formats these dates itself as MM/dd/yy, whatever the
    ''' pickers display.
    ''' </summary>
    Private Sub InitFormatDateHeure_DTP_Date()
        Me.DTP_FROM.CustomFormat = DateTimeCell.UserDefinedFormat
        Me.DTP_TO.CustomFormat = DateTimeCell.UserDefinedFormat
    End Sub

#End Region

End Class
