' A user control that shows one billing address held in a DTS_CoordFacturation dataset bound
' through Bind_Address, with payment delay and payment mode combos. Type must be set before the
' control loads and before either set method runs, because every branch selects on it and an
' unhandled value throws. setByTiers fills the address from the third party's data, setByCommande
' fills it from the stored document, and the outlet button lets the user pick another address.
' Callers read the result through getSelectedAddress or getSelectedAddressDTS, then call
' acceptChanges.
Imports TalvoVia.DTS_CoordFacturation
Imports TalvoVia
Imports TalvoVia.RSCustomer
Imports SPM_Core

Imports System.ComponentModel

Public Class USR_InvoiceAddress

    ''' <summary>
    ''' Set to True only when the user picks an address from the list, and cleared by acceptChanges.
    ''' It decides whether getSelectedAddressDTS returns the whole dataset or only its changes.
    ''' </summary>
    Private m_isModified As Boolean
    ''' <summary>
    ''' Set by both set methods and not reset here, so once an address is loaded, setByCommande no
    ''' longer replaces it.
    ''' </summary>
    Private m_isLoaded As Boolean
    ''' <summary>
    ''' The last third party id. setByTiers skips reloading when the id is the same, and the outlet
    ''' button needs a value above zero.
    ''' </summary>
    Private m_idTiers As Integer
    Private m_type As FRM_DocListe.ETypeNewList

    Public Property Type() As FRM_DocListe.ETypeNewList
        Get
            Return m_type
        End Get
        Set(ByVal value As FRM_DocListe.ETypeNewList)
            m_type = value
        End Set
    End Property

    Public Sub setByTiers(ByVal idTiers As Integer)
        ' Calling twice with the same id, for example 42 then 42, reloads nothing and does not
        ' show the wait state.
        If m_idTiers = idTiers Then Return
        m_idTiers = idTiers
        DebutAttente()
        Select Case Type
            Case FRM_DocListe.ETypeNewList.reqClient
                ' On prend l'adresse donnée dans les infos de facturation (en plus des delais de paiement
                ' et du mode de paiement)
                Dim dts_addr As TalvoVia.DTS_CoordFacturation = webCustomer.getInfosDiversClientAsDTS_CoordFacturation(idTiers)
                Bind_Address.DataSource = dts_addr

                ' Payment delay and mode come from a second call. Their ids select items in the
                ' combos bound to DonneesStandard at load.
                Dim datas As CustomerSubInfo = webCustomer.getInfosDiversClient(idTiers)

                Me.CBX_Delais.SelectedValue = datas.IDDelaisPaiement
                Me.cbx_Mode.SelectedValue = datas.IDModePaiment
                m_isLoaded = True
            Case FRM_DocListe.ETypeNewList.cmdClient

                Dim dts_addr As TalvoVia.DTS_CoordFacturation = webCustomer.getInfosDiversClientAsDTS_CoordFacturation(idTiers)
                Bind_Address.DataSource = dts_addr

                Dim datas As CustomerSubInfo = webCustomer.getInfosDiversClient(idTiers)

                Me.CBX_Delais.SelectedValue = datas.IDDelaisPaiement
                Me.cbx_Mode.SelectedValue = datas.IDModePaiment
                m_isLoaded = True
            ' Each row is marked Added so that GetChanges in getSelectedAddressDTS returns the
            ' default address even though nothing was edited.
            Case FRM_DocListe.ETypeNewList.excClient
                ' Pas de liaison de l'info de facturation avec la base -> donc, on ne force pas a prendre 
                ' l'info de facturation. On reprend l'adresse par defaut du TIERS.

                Dim dts_addr As TalvoVia.DTS_CoordFacturation = webCustomer.getInfosDiversClientAsDTS_CoordFacturation(idTiers)

                Bind_Address.DataSource = dts_addr
                If Not Bind_Address.Current Is Nothing Then

                    For Each dtr_Infos As TalvoVia.DTS_CoordFacturation.TBL_InfoFacturationRow In DirectCast(Bind_Address.DataSource, TalvoVia.DTS_CoordFacturation).TBL_InfoFacturation.Rows
                        dtr_Infos.SetAdded()
                    Next
                    ' False refreshes the bound values only, not the schema, so controls show the
                    ' rows after the state change.
                    Bind_Address.ResetBindings(False)
                End If

                m_isLoaded = True
            Case FRM_DocListe.ETypeNewList.cmdFour
                Dim dts_addr As TalvoVia.DTS_CoordFacturation = webCustomer.getInfosDiversClientAsDTS_CoordFacturation(idTiers)
                Bind_Address.DataSource = dts_addr
                Dim datas As CustomerSubInfo = webCustomer.getInfosDiversClient(idTiers)
                Me.CBX_Delais.SelectedValue = datas.IDDelaisPaiement
                Me.cbx_Mode.SelectedValue = datas.IDModePaiment
                m_isLoaded = True

            Case Else
                Throw New Exception("USR_InvoiceAddress.SetByTiers : type '" + Type.ToString + "' non géré")
        End Select
        FinAttente(False)
    End Sub

    Public Function isLoaded() As Boolean
        Return m_isLoaded
    End Function

    Public Function isModified() As Boolean
        Return m_isModified
    End Function

    Private Sub reinitModified()
        m_isModified = False
    End Sub

    Public Sub setByCommande(ByVal idCmd As Integer, ByVal idTiers As Integer)
        m_idTiers = idTiers
        ' The third party id is stored before the early return, so the outlet button still works
        ' for it when an address was already loaded.
        If Me.isLoaded Then Return

        DebutAttente()
        Select Case Type
            ' Each document type reads the saved billing coordinates for its document id from its
            ' own service.
            Case FRM_DocListe.ETypeNewList.reqClient
                Bind_Address.DataSource = rs_RepairReq.getCoordFacturation(idCmd)
            Case FRM_DocListe.ETypeNewList.cmdClient
                Bind_Address.DataSource = rs_RepairCmdFour.getCoordFacturation(idCmd)
            Case FRM_DocListe.ETypeNewList.excClient
                Bind_Address.DataSource = rs_ExchangeClient.getCoordFacturation(idCmd)
            Case FRM_DocListe.ETypeNewList.cmdFour
                Bind_Address.DataSource = rs_ExchangeFour.getCoordFacturation(idCmd)
            Case Else
                Throw New Exception("USR_InvoiceAddress : SetByCommande : type '" + Type.ToString + "' non géré.")
        End Select
        m_isLoaded = True
        FinAttente(False)
    End Sub

    Private Sub USR_InvoiceAddress_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles MyBase.Load

        ' Both combos share the same data through separate binding sources, so each keeps its own
        ' position.
        Me.Bind_DelaisPayement.DataSource = DonneesStandard
        Me.Bind_ModePayement.DataSource = DonneesStandard

        Select Case Type
            Case FRM_DocListe.ETypeNewList.reqClient
                'Pas de delais de payement et de mode de payement => on cache
                CBX_Delais.Visible = False
                cbx_Mode.Visible = False
                lbl_1.Visible = False
                lbl_2.Visible = False
            Case FRM_DocListe.ETypeNewList.cmdClient
                ' -1 is the starting value for both combos until setByTiers supplies real ids.
                Me.CBX_Delais.SelectedValue = -1
                Me.cbx_Mode.SelectedValue = -1
            Case FRM_DocListe.ETypeNewList.excClient
                Me.CBX_Delais.SelectedValue = -1
                Me.cbx_Mode.SelectedValue = -1
            Case FRM_DocListe.ETypeNewList.cmdFour
                Me.CBX_Delais.SelectedValue = -1
                Me.cbx_Mode.SelectedValue = -1
            Case Else
                Throw New Exception("USR_InvoiceAddress.USR_InvoiceAddress_Load : type '" + Type.ToString + "' non géré.")
        End Select
    End Sub

    Private Sub btn_Outlet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Outlet.Click

        ' on ouvre la liste des adresses associées au client de la commande
        If m_idTiers > 0 Then

            ' Lists the third party's coordinates of type "F". The choice is read in setOutlet
            ' when the list closes.
            Dim DemandeListe As New FRM_Liste.ListeCoordTiers
            DemandeListe.IDTiers = m_idTiers
            DemandeListe.TypeCoord = "F"c

            Dim Sourisliste As New FRM_Liste(DemandeListe, True, FarPoint.Win.Spread.OperationMode.SingleSelect, True, Nothing, True, -1, True, False, False)
            Sourisliste.MdiParent = m_MDI
            Sourisliste.FenetreParent = ParentForm
            Sourisliste.Open()
            AddHandler Sourisliste.Closing, AddressOf setOutlet
        Else
            MessageBox.Show(ressource.GetString("Error_SelectCustomer"), ressource.GetString("Title_Requisition"), _
                    MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub setOutlet(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)


        ' Only the first selected id is used, which matches the single-select list.
        Dim Temp As System.Collections.ArrayList = DirectCast(sender, FRM_Liste).GetSelectedID
        If Not Temp Is Nothing Then
            DebutAttente()
            ' Replacing DataSource drops the previous dataset with its pending changes. The flag
            ' set next makes getSelectedAddressDTS return the whole new dataset.
            Bind_Address.DataSource = webCoord.getInfosAsDTS_CoordFacturation(CInt(Temp.Item(0)))
            m_isModified = True
            FinAttente(False)
        End If

    End Sub

    Public Function getSelectedAddress() As DTS_CoordFacturation.TBL_InfoFacturationRow
        ' EndEdit commits pending edits in the bound controls before the row is read.
        Bind_Address.EndEdit()

        ' on retourne la ligne de la grille associé au tiers selectionné. 
        If Bind_Address.Current Is Nothing Then Return Nothing

        ' The row is taken from the table by the binding's Position, which assumes the binding
        ' lists TBL_InfoFacturation rows in table order.
        Dim row As TalvoVia.DTS_CoordFacturation.TBL_InfoFacturationRow = DirectCast(DirectCast(Bind_Address.DataSource, TalvoVia.DTS_CoordFacturation).TBL_InfoFacturation.Rows(Bind_Address.Position), TalvoVia.DTS_CoordFacturation.TBL_InfoFacturationRow)

        ' Unchanged rows become Added so that saving inserts them. Rows that are already Added or
        ' Modified are returned as they are.
        If row.RowState = DataRowState.Unchanged Then
            row.SetAdded()
        End If

        Return row

    End Function

    Public Function getSelectedAddressDTS() As TalvoVia.DTS_CoordFacturation

        Bind_Address.EndEdit()

        ' on retourne la ligne de la grille associé au tiers selectionné.
        If Not (TypeOf Bind_Address.DataSource Is TalvoVia.DTS_CoordFacturation) Then Return Nothing

        ' Without a list pick, GetChanges returns only the changed rows, or Nothing if there are
        ' none. For example, an unedited setByCommande load yields Nothing, while an excClient
        ' setByTiers load yields its Added rows.
        If m_isModified Then
            Return DirectCast(Bind_Address.DataSource, TalvoVia.DTS_CoordFacturation)
        Else
            Return DirectCast(DirectCast(Bind_Address.DataSource, TalvoVia.DTS_CoordFacturation).GetChanges, TalvoVia.DTS_CoordFacturation)
        End If

    End Function

    Public Sub acceptChanges()
        Try
            ' AcceptChanges marks every row Unchanged, so a later GetChanges returns Nothing until
            ' there is another edit. If this throws, the exception is swallowed and the modified
            ' flag keeps its value.
            DirectCast(Bind_Address.DataSource, TalvoVia.DTS_CoordFacturation).AcceptChanges()
            m_isModified = False
        Catch ex As Exception

        End Try
    End Sub

End Class
