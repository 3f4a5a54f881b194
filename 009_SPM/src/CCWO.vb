' Holds one work order (m_wo) behind the kit builder form and moves its data between that object,
' the form's controls, the grid helper and the web services. A caller first fills m_wo with
' getNewWO or getExistingWO and passes the grid helper to initGridTool; the constructor sets
' neither, and nearly every member dereferences both. loadStructureKit then fetches the kit
' structure and fills the spread through LoadSpreadInfos. On save, updateDatas copies control
' values into m_wo and raises modified flags, createObjectToSave builds a copy that carries only
' the changed sections, and a successful save clears the flags and links new grid rows to the ids
' the server returns.
Imports PeldeRex
Imports FarPoint.Win.Spread
Imports TalvoVia.My
Imports System
Imports System.Runtime.InteropServices
Imports System.ComponentModel

Imports System.Math
Imports WelreRex
Imports FarPoint.Win
Imports System.Runtime.InteropServices.Marshal
Imports TalvoVia
Imports DRADEREX_Wizard
Imports System.Linq
Imports System.windows.Forms
Imports SPM.InfosKitWpf



Public Class CCWO

    Private m_wo As CSWO
    Private m_frm As FRM_KitBuilderBak
    Private m_sheet As SheetView
    Private m_isAllQtyOk As Boolean
    Private m_gridtools As CGridTool
    Private flagCartouche As Boolean = False
    Private flagLignes As Boolean = False

    Public ReadOnly Property IsExpiry As Boolean

        Get
            Return m_wo.InfosKit.isExpiry
        End Get

    End Property

    ''' <summary>
    ''' Pass-through to the work order flag: getNewWO sets it True, while getExistingWO and a
    ''' successful save set it False; createObjectToSave sends InfosWo and InfosKit whenever it is
    ''' True.
    ''' </summary>
    Public Property FlagCreation As Boolean
        Get

            Return m_wo.flagCreation

        End Get
        Set(value As Boolean)

            m_wo.flagCreation = value

        End Set
    End Property

    ''' <summary>
    ''' Uom, IdDevise, IdCond and UnitPrice raise this order-level flag only, not
    ''' InfosKit.flagModified, and createObjectToSave checks InfosKit.flagModified to decide whether
    ''' to include the kit section.
    ''' </summary>
    Public Property FlagModified As Boolean
        Get

            Return m_wo.flagModified

        End Get
        Set(value As Boolean)

            m_wo.flagModified = value

        End Set
    End Property
    ''' <summary>
    ''' Builds a delivery whose lines the grid helper generates for nbKit kits, saves it, and opens
    ''' the delivery form on it under the same MDI parent. newId is passed to the save call and then
    ''' to getIdDeliveryByidNumdoc, which gives the id the form opens on. No value is returned.
    ''' </summary>
    Public Function createDN(nbKit As Decimal)
        'creer une ligne dans l onglet delivery 
        Dim Exped As New CDelivery
        'info demo
        Exped.NumeroBL = "1"
        Exped.DateExpedition = System.DateTime.Now()
        Exped.DateDocDouane = System.DateTime.Now()
        'generer le lignes
        Exped.Lignes = m_gridtools.GenerateLignesDN(nbKit)
        'creation dn
        Dim newId As Integer
        webDelivery.save(Exped, newId, User.IDUser, Nothing, True)
        'ouvrir l onglet Deliveries (seulement col Header Bl in progress)
        Dim formDelivery = New FRM_DELIVERY
        formDelivery.MdiParent = m_frm.MdiParent
        formDelivery.IDExpedition = webWO.getIdDeliveryByidNumdoc(newId)
        formDelivery.open()

    End Function
    ''' <summary>
    ''' Saves a receipt of a single line, ordered for the work order's kits and received for nbKit
    ''' kits. Depot and site come from the work order. It then opens the receipt form on the saved
    ''' receipt. No value is returned.
    ''' </summary>
    Public Function createRF(nbKit As Decimal)

        Dim reception As New CReceipt
        reception.DateReception = DateTime.Now()
        reception.IDSite = m_wo.idSite
        reception.IDReception = 0
        Dim Ligne As New CLigneReceipt
        Ligne.DateSortie = DateTime.Now()
        Ligne.IDDevise = m_wo.InfosKit.idDevise
        Ligne.IDPN = m_wo.idRefKit
        Ligne.IDConditionCommande = m_wo.InfosKit.idCond
        Ligne.IDUOMCommande = m_wo.InfosKit.idUom
        Ligne.IDUOMReception = m_wo.InfosKit.idUom
        Ligne.IDDepot = m_wo.idSite
        Ligne.QteCommandee = m_wo.InfosKit.qteKit
        Ligne.QteRecue = nbKit
        Ligne.SN = m_wo.InfosKit.sn
        ' Array with upper bound 0, so it holds exactly the single line built above.
        Dim lignesReception(0) As CLigneReceipt
        lignesReception(0) = Ligne
        reception.Lignes = lignesReception
        'creation rf
        Dim newIdNumDoc As Integer
        Dim formReception = New FRM_RECEIPT
        formReception.MdiParent = m_frm.MdiParent
        ' The form opens on the m_id of the object SaveNew returns.
        formReception.IDReception = webReceipt.SaveNew(reception, newIdNumDoc, User.IDUser, Nothing, True).m_id
        formReception.open()
    End Function

    Public Property LibelleKit As String
        Get


            Return m_wo.KitPN
        End Get
        Set(value As String)

        End Set
    End Property


    Public Function getIdSite() As Integer
        Return m_wo.idSite


    End Function
    ''' <summary>
    ''' Changes the site and keeps the document number in step with it. A number with idNumDoc 0 is
    ''' requested fresh for the new site; otherwise getExistingNumDoc receives both the old and the
    ''' new site. The resulting label is written straight into the form's number box.
    ''' </summary>
    Public Sub setIdSite(idsite As Integer)


        ' Captured before the overwrite because getExistingNumDoc needs the previous site as well
        ' as the new one.
        Dim ancienidsite = m_wo.idSite
        m_wo.idSite = idsite


        If m_wo.NumDoc.idNumDoc = 0 Then
            m_wo.NumDoc = webWO.getNewNumDoc(m_wo.idSite, User.IDUser, m_wo.NumDoc)

        Else
            m_wo.NumDoc = webWO.getExistingNumDoc(ancienidsite, m_wo.idSite, User.IDUser, m_wo.NumDoc)


        End If
        m_frm.TBX_NumDoc.Text = m_wo.NumDoc.Libelle

    End Sub
    Public ReadOnly Property NumDoc As String

        Get
            Return m_wo.NumDoc.Libelle

        End Get


    End Property

    Public Property Uom As String
        Get
            Return m_wo.InfosKit.uom
        End Get
        Set(value As String)
            m_wo.InfosKit.uom = value
            m_wo.flagModified = True
        End Set
    End Property

    Public Property IdDevise As Integer
        Get
            Return m_wo.InfosKit.idDevise
        End Get
        Set(value As Integer)
            m_wo.InfosKit.idDevise = value
            m_wo.flagModified = True
        End Set
    End Property
    Public Property IdCond As Integer
        Get
            Return m_wo.InfosKit.idCond
        End Get
        Set(value As Integer)
            m_wo.InfosKit.idCond = value
            m_wo.flagModified = True
        End Set
    End Property

    ''' <summary>
    ''' This setter raises no modified flag; it pushes the count to the grid helper instead. CInt
    ''' rounds half to even, so 2.5 kits become 2 and 3.5 become 4 in the grid.
    ''' </summary>
    Public Property NbKit As Decimal
        Get
            Return m_wo.InfosKit.qteKit
        End Get
        Set(value As Decimal)
            m_wo.InfosKit.qteKit = value
            m_gridtools.SetNbKit(CInt(value), True)
        End Set
    End Property

    Public ReadOnly Property isAllQtyOk As Boolean
        Get
            Return m_gridtools.isAllQtysOk
        End Get

    End Property
    Public Property UnitPrice As Decimal
        Get
            Return m_wo.InfosKit.unitPrice
        End Get
        Set(value As Decimal)
            m_wo.InfosKit.unitPrice = value
            m_wo.flagModified = True
        End Set
    End Property
    ''' <summary>
    ''' A value set here does not survive a save: createObjectToSave replaces m_wo.lignes with lines
    ''' regenerated from the grid.
    ''' </summary>
    Public Property Lignes As CLigneRequisition()
        Get
            Return m_wo.lignes
        End Get
        Set(value As CLigneRequisition())
            m_wo.lignes = value
        End Set
    End Property
    ''' <summary>
    ''' Identity, number and flags are always copied. InfosWo and InfosKit are copied only for a new
    ''' order or when their own flagModified is set, so an unchanged section stays Nothing in the
    ''' object sent.
    ''' </summary>
    Private Function createObjectToSave() As CSWO

        Dim newWo As New CSWO

        newWo.idSite = m_wo.idSite
        newWo.idRefKit = m_wo.idRefKit
        newWo.idWO = m_wo.idWO

        newWo.NumDoc = m_wo.NumDoc
        newWo.flagCreation = m_wo.flagCreation
        newWo.flagModified = m_wo.flagModified
        If m_wo.flagCreation OrElse m_wo.InfosWo.flagModified Then
            newWo.InfosWo = m_wo.InfosWo
        End If

        If m_wo.flagCreation OrElse m_wo.InfosKit.flagModified Then
            newWo.InfosKit = m_wo.InfosKit
        End If

        ' Regenerated from the grid on every save so grid edits are captured, and stored back into
        ' m_wo so Lignes returns what was sent.
        m_wo.lignes = m_gridtools.generateLigneWO()

        If Not m_wo.lignes Is Nothing Then

            newWo.lignes = m_wo.lignes

        End If
        Return newWo

    End Function
    ''' <summary>
    ''' Copies the form's control values into m_wo. Each value raises its section flag and the order
    ''' flag only when it differs, which lets createObjectToSave skip unchanged sections. Because
    ''' the site assignment and its flag are unconditional, m_wo.flagModified is always True after
    ''' this call.
    ''' </summary>
    Private Sub updateDatas()

        If m_wo.InfosKit.idUom <> m_frm.CBX_Cond.SelectedValue Then
            m_wo.InfosKit.idUom = CInt(m_frm.CBX_Cond.SelectedValue)


            m_wo.InfosKit.flagModified = True
            m_wo.flagModified = True

        End If
        m_wo.idSite = CInt(m_frm.CBX_SITE.SelectedValue)
        m_wo.flagModified = True

        If m_wo.InfosKit.idCond <> m_frm.CBX_Cond.SelectedValue Then
            m_wo.InfosKit.idCond = CInt(m_frm.CBX_Cond.SelectedValue)
            m_wo.InfosKit.flagModified = True
            m_wo.flagModified = True
        End If
        If m_wo.InfosKit.idDevise <> m_frm.CBX_UnitPriceDevise.SelectedValue Then
            m_wo.InfosKit.idDevise = CInt(m_frm.CBX_UnitPriceDevise.SelectedValue)
            m_wo.InfosKit.flagModified = True
            m_wo.flagModified = True
        End If
        ' Compared as Double and stored as Decimal. Empty or non-numeric text in the box makes
        ' CDbl throw, and the exception reaches save or AnnuleResaNumDoc.
        If CDbl(m_wo.InfosKit.unitPrice) <> CDbl(m_frm.TBX_UnitPrice.Text) Then
            m_wo.InfosKit.unitPrice = CDec(m_frm.TBX_UnitPrice.Text)
            m_wo.InfosKit.flagModified = True
            m_wo.flagModified = True

        End If
        If System.Convert.ToDouble(m_wo.InfosKit.qteKit) <> CDbl(m_frm.TBX_NBR.Text) Then
            m_wo.InfosKit.qteKit = CDec(m_frm.TBX_NBR.Text)
            m_wo.InfosKit.flagModified = True
            m_wo.flagModified = True

        End If
        If m_wo.InfosKit.sn <> m_frm.TBX_SerialNumber.Text Then
            m_wo.InfosKit.sn = m_frm.TBX_SerialNumber.Text
            m_wo.InfosKit.flagModified = True
            m_wo.flagModified = True

        End If
        ' The kit reference follows the loaded structure rather than a control. Only the order
        ' flag is raised, since idRefKit lies outside InfosKit and InfosWo.
        If m_wo.idRefKit <> m_wo.InfosStruct.idkit Then
            m_wo.idRefKit = m_wo.InfosStruct.idkit
            m_wo.flagModified = True
        End If
        'date
        If m_wo.InfosWo.dateWO <> m_frm.DTP_DATE.Value Then
            m_wo.InfosWo.dateWO = m_frm.DTP_DATE.Value
            m_wo.InfosWo.flagModified = True
            m_wo.flagModified = True
        End If
        If m_wo.InfosWo.dateManuf <> m_frm.DTP_ManufDate.Value Then
            m_wo.InfosWo.dateManuf = m_frm.DTP_ManufDate.Value
            m_wo.InfosWo.flagModified = True
            m_wo.flagModified = True
        End If
        If m_wo.InfosWo.dateExp <> m_frm.DTP_ExpDate.Value Then
            m_wo.InfosWo.dateExp = m_frm.DTP_ExpDate.Value
            m_wo.InfosWo.flagModified = True
            m_wo.flagModified = True
        End If
        If m_wo.InfosWo.dateDeadLine <> m_frm.DTP_DEADLINE.Value Then
            m_wo.InfosWo.dateDeadLine = m_frm.DTP_DEADLINE.Value
            m_wo.InfosWo.flagModified = True
            m_wo.flagModified = True
        End If

    End Sub
    ''' <summary>
    ''' Only when saveWO succeeds are the id copied back, the flags cleared and the new grid rows
    ''' paired with idsSaved. On failure m_wo keeps its flags, so the next attempt sends the same
    ''' sections again.
    ''' </summary>
    Public Sub save(idUser As Object)
        Dim idsSaved() As Integer


        updateDatas()

        ' Read before the save so setIndexNewDetails can match these row indexes, in order, with
        ' the ids returned in idsSaved.
        Dim tabIndexNewDetails As ArrayList = m_gridtools.getIndexNewDetails

        Dim woToSave As CSWO = createObjectToSave()
        If webWO.saveWO(woToSave, CInt(idUser), idsSaved) Then
            ' The id is read from woToSave, the object handed to saveWO, not from m_wo.
            m_wo.idWO = woToSave.idWO
            m_wo.flagCreation = False
            m_wo.flagModified = False
            m_wo.InfosKit.flagModified = False
            m_gridtools.setIndexNewDetails(tabIndexNewDetails, idsSaved)
        End If
    End Sub
    ''' <summary>
    ''' The sender must be an FRM_KitBuilderInfos, or CType throws. Each of its entries is an Object
    ''' array read at fixed positions and added as a detail line. The grid is redrawn once, after
    ''' the loop, rather than once per line.
    ''' </summary>
    Public Sub ajouteInfosPn(sender As Object)
        Dim i As Integer

        Dim ArrayInfosPN As ArrayList = CType(sender, FRM_KitBuilderInfos).GetInfosPN
        Dim infosPn As Object()


        For i = 0 To ArrayInfosPN.Count - 1
            infosPn = CType(ArrayInfosPN(i), Object())
            m_gridtools.AjouteLigneDetailsPNActif(CDec(infosPn(9)), CStr(infosPn(7)), CStr(infosPn(3)), CStr(infosPn(1)), CDec(infosPn(5)), CDec(0.0), CStr(infosPn(6)), CInt(infosPn(11)), CInt(infosPn(0)), CBool(infosPn(12)), CDate(infosPn(13)), CDate(infosPn(14)), CDate(infosPn(15)), CStr(infosPn(16)), CStr(infosPn(17)), 1, 0D, True, 0, True)
        Next
        m_gridtools.AfficheTableau(False)
    End Sub
    ''' <summary>
    ''' Opens the parts info form for the active part. When the active row's part number cell is
    ''' empty, the loop steps upward to the nearest row that has one, and that row's index and
    ''' trimmed label are given to the form.
    ''' </summary>
    Public Sub affichePNInfosForm()
        Dim idPn As Integer
        Dim i As Integer
        idPn = m_gridtools.getPNActif.PnId

        Dim frm = New FRM_KitBuilderInfos
        frm.Mode = SPM_Core.Module1.ModeOuverture.Creation


        If (m_sheet.Cells(m_sheet.ActiveRowIndex, Constantes.FPS_COL_KIT_PN).Value = Nothing) Then
            i = m_sheet.ActiveRowIndex - 1
            Do While m_sheet.Cells(i, Constantes.FPS_COL_KIT_PN).Value = Nothing
                i -= 1
            Loop

            frm.IndexLigneSpread = i
            frm.SetLibellePN = LTrim(CType(m_sheet.Cells(i, Constantes.FPS_COL_KIT_PN).Value, String))

        Else

            frm.IndexLigneSpread = m_sheet.ActiveRowIndex
            frm.SetLibellePN = LTrim(CType(m_sheet.Cells(m_sheet.ActiveRowIndex, Constantes.FPS_COL_KIT_PN).Value, String))

        End If
        frm.IndexSheetView = 0
        frm.SetIDPN = idPn
        frm.SetNumberReq = "3"
        frm.SetInterSite = False
        ' This later assignment is the one in effect when the form opens; it replaces the Creation
        ' value set earlier.
        frm.Mode = SPM_Core.Module1.ModeOuverture.Modification
        frm.MdiParent = m_frm.MdiParent
        frm.FenetreParent = m_frm
        ' Only a form whose open succeeds is added to the parent's child windows.
        If frm.open() Then
            m_frm.FenetresEnfants.Add(frm)

        End If


    End Sub


    Public Sub New(ByRef sheet As FarPoint.Win.Spread.SheetView, ByRef frm As FRM_KitBuilderBak)

        m_frm = frm
        m_sheet = sheet

        m_isAllQtyOk = False
    End Sub

    ''' <summary>
    ''' Starts a blank order with empty kit, structure and order sections. It reserves a number for
    ''' User.Sites(0), so the user needs at least one site.
    ''' </summary>
    Public Sub getNewWO()
        m_wo = New CSWO
        m_wo.InfosKit = New CInfosKit
        m_wo.InfosStruct = New CInfosStructureKit
        m_wo.InfosWo = New CInfosWO
        m_wo.NumDoc = webWO.getNewNumDoc(User.Sites(0), User.IDUser, m_wo.NumDoc)
        m_wo.flagCreation = True
    End Sub
    Public Sub getExistingWO(idWO As Integer)
        'charge toutes les infos sauf la structure
        m_wo = webWO.getExistingWO(idWO)
        ' Forced False so that createObjectToSave treats the loaded order as existing and sends
        ' only flagged sections.
        m_wo.flagCreation = False

    End Sub


    Public Sub initGridTool(ByRef gridtools As CGridTool)
        m_gridtools = gridtools
    End Sub

    ''' <summary>
    ''' Fills the grid only when the structure has parts and the grid has none, so a repeated call
    ''' adds no duplicates. Parts are added before the saved lines because each line is attached
    ''' through getPN(ligneCmd.PN). The kit count is pushed to the grid in every case, with False as
    ''' the second argument where the NbKit setter passes True.
    ''' </summary>
    Public Sub LoadSpreadInfos()
        Dim ligneCmd As CLigneRequisition
        'charge la spread avec les pn
        If Not (m_wo.InfosStruct.PNs Is Nothing) AndAlso m_gridtools.countPN() = 0 Then
            For Each p In m_wo.InfosStruct.PNs
                m_gridtools.AjoutePN(p.libellePN, p.idRef, p.libelleUOM, p.idUOM, p.qte, p.UCBC, p.canBeSplit, False)
            Next
            If Not m_wo.lignes Is Nothing Then
                For i As Integer = 0 To m_wo.lignes.Length - 1 Step 1
                    ligneCmd = m_wo.lignes(i)

                    ' The unit, dates, text fields and several flags are fixed values here, not
                    ' read from the saved line.
                    m_gridtools.AjouteLigneDetailsPN(m_gridtools.getPN(ligneCmd.PN), ligneCmd.Qte, "Each", ligneCmd.Condition, ligneCmd.Origine, ligneCmd.PrixUnitaireAchat, 2D, m_wo.InfosKit.devise, ligneCmd.IDLigneEntreeForcee, 1, True, DateTime.Now, DateTime.Now, DateTime.Now, "", "", ligneCmd.IDDeviseVente, ligneCmd.Qte, False, ligneCmd.m_ID, False)
                Next
            End If

        End If
        m_gridtools.SetNbKit(CInt(m_wo.InfosKit.qteKit), False)

    End Sub
    Public Sub loadStructureKit()
        ' A new order with no kit reference (0) has no structure to load, so nothing happens.
        If m_wo.idRefKit <> 0 Then
            m_wo.InfosStruct = webWO.loadStructureByIdKit(m_wo.idRefKit)
            LoadSpreadInfos()
        End If

    End Sub


    ''' <summary>
    ''' Looks the structure up by its label and takes idRefKit from the result, so a later
    ''' updateDatas finds the two already equal.
    ''' </summary>
    Public Sub loadStructureKit(libelleKit As String)
        m_wo.InfosStruct = webWO.loadStructureByLibelleKit(libelleKit)
        m_wo.idRefKit = m_wo.InfosStruct.idkit
        LoadSpreadInfos()
    End Sub

    Public Sub remove()
        m_gridtools.RemoveSelectedElement()
    End Sub

    Public Sub viewPN()
        m_gridtools.viewPN()

    End Sub
    Public Sub viewOrigin()
        m_gridtools.viewOrigine()

    End Sub
    ''' <summary>
    ''' Always requests a new number for the site chosen in CBX_SITE, unlike setIdSite, which goes
    ''' through getExistingNumDoc once a number exists.
    ''' </summary>
    Public Sub getNumdoc()
        m_wo.idSite = CInt(m_frm.CBX_SITE.SelectedValue)
        m_wo.NumDoc = webWO.getNewNumDoc(m_wo.idSite, User.IDUser, m_wo.NumDoc)

    End Sub
    ''' <summary>
    ''' Refreshes m_wo from the form first, so the release uses the currently selected site. It
    ''' always returns True; exceptions from updateDatas or the service propagate to the caller.
    ''' </summary>
    Public Function AnnuleResaNumDoc() As Boolean
        updateDatas()

        m_wo.NumDoc = webWO.annuleResaNumDoc(m_wo.NumDoc, m_wo.idSite)
        Return True

    End Function
End Class
