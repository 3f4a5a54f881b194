' Backs the customer form as an MDI document and wires up its forward agents, safety CAF, incoterm
' and day choices, and packing-list settings. Edits are tracked through the Changement flag, which
' the handlers set only while ChargementEnCours is False, so values filled in during loading do
' not count as user changes. getChangement combines that flag with any pending changes in the
' packing-list dataset. SaveDocument uses getChangement to decide whether to ask before calling
' EnregistreCustomer. The packing list is loaded lazily by initPKG, which uses Customer.IDTiers,
' so the IDTiers property must be set before that runs.
Option Strict Off
Option Explicit On

Imports Microsoft.Win32
Imports TalvoVia
Partial Public Class FRM_CUSTOMER
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument


#Region "Méthodes privées"

    ''' <summary>
    ''' Copies the agent's name, then its phone, fax, mail and city, onto the customer's forward
    ''' agent at IndexTransitaire, and mirrors them into the grid. The contact fields are taken from
    ''' the last coordinate of type "P". If there is no such coordinate, or Coordonnees is Nothing,
    ''' those fields keep their previous values.
    ''' </summary>
    Private Sub ModifierTransitaire(ByVal IndexTransitaire As Integer, ByVal ForwardAgent As TalvoVia.Third.CForwardAgent)
        Dim Index As Integer
        Dim IndexParticulier As Integer
        Dim n_row As Integer

        Customer.Transitaires(IndexTransitaire).Nom = ForwardAgent.Nom
        If Not ForwardAgent.Coordonnees Is Nothing Then
            IndexParticulier = -1
            ' The loop does not stop at the first match, so the last "P" wins: for types
            ' {"P","B","P"} IndexParticulier ends at 2.
            For Index = 0 To ForwardAgent.Coordonnees.GetUpperBound(0)
                If ForwardAgent.Coordonnees(Index).Type = "P" Then
                    IndexParticulier = Index
                End If
            Next
            If Not IndexParticulier = -1 Then
                Customer.Transitaires(IndexTransitaire).Tel = ForwardAgent.Coordonnees(IndexParticulier).Tel
                Customer.Transitaires(IndexTransitaire).Fax = ForwardAgent.Coordonnees(IndexParticulier).Fax
                Customer.Transitaires(IndexTransitaire).Mail = ForwardAgent.Coordonnees(IndexParticulier).Mail
                Customer.Transitaires(IndexTransitaire).Ville = ForwardAgent.Coordonnees(IndexParticulier).Ville
            End If
        End If

        ' The grid row is located through the hidden index column rather than by position, because
        ' the grid's row order need not match the Transitaires array; if several rows match, the
        ' last one is used.
        For Index = 0 To FPS_FORWARDAGENT_Sheet1.RowCount - 1
            If FPS_FORWARDAGENT_Sheet1.Cells(Index, Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_INDEX).Value = IndexTransitaire Then
                n_row = Index
            End If
        Next
        FPS_FORWARDAGENT_Sheet1.Cells(n_row, Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_NAME).Value = Customer.Transitaires(IndexTransitaire).Nom
        FPS_FORWARDAGENT_Sheet1.Cells(n_row, Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_PHONE).Value = Customer.Transitaires(IndexTransitaire).Tel
        FPS_FORWARDAGENT_Sheet1.Cells(n_row, Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_FAX).Value = Customer.Transitaires(IndexTransitaire).Fax
        FPS_FORWARDAGENT_Sheet1.Cells(n_row, Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_MAIL).Value = Customer.Transitaires(IndexTransitaire).Mail
        FPS_FORWARDAGENT_Sheet1.Cells(n_row, Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_CITY).Value = Customer.Transitaires(IndexTransitaire).Ville


        ChangementTrans = True
        Changement = True
    End Sub

    ''' <summary>
    ''' An agent whose IDTiers is 0 is removed from the arrays outright. One with a real IDTiers
    ''' stays in place with its name cleared and its state set to Etat.Change.
    ''' </summary>
    Private Sub SupprimerTransitaire(ByVal index As Integer)
        If Customer.Transitaires(index).IDTiers = 0 Then
            RetireTransitaireTableau(index)
        Else
            Customer.Transitaires(index).Nom = Nothing
            EtatsTransitaires(index) = Etat.Change
            ChangementTrans = True
            Changement = True
        End If
        ' In both branches the counter shown on the filter sheet goes down by one.
        Module1.AjouteXElementsCompteur(FPS_FORWARDAGENT_FILTRE_Sheet1, -1)
    End Sub

    ''' <summary>
    ''' Pressing Delete in this combo, and in the five that follow, selects index 0, which is the
    ''' list's first entry, instead of deleting typed text.
    ''' </summary>
    Private Sub CBX_MAIN_COUNTRY_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CBX_MAIN_COUNTRY.KeyDown
        If e.KeyCode = Keys.Delete Then
            CBX_MAIN_COUNTRY.SelectedIndex = 0
        End If
    End Sub

    Private Sub CBX_CURRENCY_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CBX_CURRENCY.KeyDown
        If e.KeyCode = Keys.Delete Then
            CBX_CURRENCY.SelectedIndex = 0
        End If
    End Sub

    Private Sub CBX_DELAY_PAYMENT_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CBX_DELAY_PAYMENT.KeyDown
        If e.KeyCode = Keys.Delete Then
            CBX_DELAY_PAYMENT.SelectedIndex = 0
        End If
    End Sub

    Private Sub CBX_MODE_PAYMENT_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CBX_MODE_PAYMENT.KeyDown
        If e.KeyCode = Keys.Delete Then
            CBX_MODE_PAYMENT.SelectedIndex = 0
        End If
    End Sub

    Private Sub CBX_RELIABILITY_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CBX_RELIABILITY.KeyDown
        If e.KeyCode = Keys.Delete Then
            CBX_RELIABILITY.SelectedIndex = 0
        End If
    End Sub

    Private Sub CBX_VAT_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CBX_VAT.KeyDown
        If e.KeyCode = Keys.Delete Then
            CBX_VAT.SelectedIndex = 0
        End If
    End Sub

#End Region

#Region "Propriétes"


#Region "I_MdiDocument"
    Public Property Mode() As Integer
        Get
            Return ModeOuverture
        End Get
        Set(ByVal value As Integer)
            ModeOuverture = value
        End Set
    End Property
    ''' <summary>
    ''' Only stored on Customer; initPKG later reads Customer.IDTiers to fetch the packing list, so
    ''' this must be assigned first.
    ''' </summary>
    Public WriteOnly Property IDTiers() As Integer
        Set(ByVal value As Integer)
            Customer.IDTiers = value
        End Set
    End Property
    Public WriteOnly Property FenetreParent() As Form
        Set(ByVal value As Form)
            FenParent = value
        End Set
    End Property
    Public ReadOnly Property GetCustomer() As Object
        Get
            Return Customer
        End Get
    End Property
#End Region
#End Region

#Region "CAF"
    ''' <summary>
    ''' UpdateSafetyCaf can untick the box, which raises this event again. On that second pass the
    ''' box is unticked, so SetSafetyCaf takes its Else branch and nothing further changes.
    ''' </summary>
    Private Sub CHB_SafetyCaf_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CHB_SafetyCaf.CheckStateChanged
        SetSafetyCaf()
        UpdateSafetyCaf()
    End Sub

    ''' <summary>
    ''' With no currency, ticking the box shows an error and does not mark the form changed; the
    ''' UpdateSafetyCaf call in the handler then unticks the box again. Example: currency blank,
    ''' user ticks, the message appears, and the box ends unticked with the text box disabled.
    ''' </summary>
    Private Sub SetSafetyCaf()
        If CBX_CURRENCY.Text = "" AndAlso CHB_SafetyCaf.Checked = True Then
            MessageBox.Show(ressource.GetString("CAF_ErrorNotCurrency"), "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
        Else
            UpdateSafetyCaf()
            If Not ChargementEnCours Then
                Changement = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' The amount box is enabled only when the box is ticked and a currency is chosen; an empty
    ''' amount is seeded with "0.0". In every other case the box is forced unticked.
    ''' </summary>
    Private Sub UpdateSafetyCaf()
        If CHB_SafetyCaf.Checked AndAlso Not CBX_CURRENCY.Text = "" Then
            TBX_SafetyCaf.Enabled = True
            If TBX_SafetyCaf.Text = "" Then
                TBX_SafetyCaf.Text = "0.0"
            End If
        Else
            TBX_SafetyCaf.Enabled = False
            CHB_SafetyCaf.Checked = False
        End If
    End Sub

    Private Sub LBL_FREIGHT_INSURANCE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    ''' <summary>
    ''' Normalises numbers to one decimal, for example "5" becomes "5.0". Text that is not numeric
    ''' is left as typed.
    ''' </summary>
    Private Sub TBX_SafetyCaf_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBX_SafetyCaf.LostFocus
        If IsNumeric(TBX_SafetyCaf.Text) Then
            TBX_SafetyCaf.Text = Format(Decimal.Parse(TBX_SafetyCaf.Text), "##0.0")
        End If
    End Sub


    ''' <summary>
    ''' Clearing the currency outside loading, and only when SafetyOK holds, unticks the safety CAF
    ''' and empties its amount, keeping the rule that CAF needs a currency.
    ''' </summary>
    Private Sub CBX_CURRENCY_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBX_CURRENCY.SelectedValueChanged
        If CBX_CURRENCY.Text = "" AndAlso CHB_SafetyCaf.Checked = True AndAlso Not ChargementEnCours AndAlso SafetyOK Then
            CHB_SafetyCaf.Checked = False
            TBX_SafetyCaf.Enabled = False
            TBX_SafetyCaf.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Every key press, even one that changes no text, marks the form changed.
    ''' </summary>
    Private Sub TBX_SafetyCaf_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TBX_SafetyCaf.KeyDown
        Changement = True
    End Sub


#End Region
#Region "IDocParent"

    ''' <summary>
    ''' Cancel, print and refresh are reported as unavailable, and the matching document methods
    ''' below do nothing.
    ''' </summary>
    Public ReadOnly Property CanBeCancel() As Object
        Get
            Return False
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

    Public Sub CancelDocument() Implements I_MdiDocument.CancelDocument
    End Sub

    Public ReadOnly Property MenuEnable() As Object Implements I_MdiDocument.MenuEnable
        Get
            Return True
        End Get
    End Property

    Public Sub PrintDocument() Implements I_MdiDocument.PrintDocument
    End Sub

    Public Sub RefreshDocument() Implements I_MdiDocument.RefreshDocument
    End Sub

    ''' <summary>
    ''' EndEdit first commits any edit still pending in bind_pkg into the dataset, so GetChanges
    ''' sees it. If the packing list was never loaded, only the Changement flag decides.
    ''' </summary>
    Private Function getChangement() As Boolean
        bind_pkg.EndEdit()
        If Customer.Dts_PKG Is Nothing Then
            Return Me.Changement
        End If
        ' Mono's binding writes a box back whenever it is validated (left, or the window activated), changed or not, so
        ' the row was Modified with no field different; .NET writes a box back only once it was changed.
        If Type.GetType("Mono.Runtime") IsNot Nothing Then
            ' A modified row whose every column has the same string form in its Original and
            ' Current versions is reverted, so GetChanges no longer reports it. Convert.ToString
            ' turns DBNull into "", so a null that stays null also counts as equal.
            For Each Ligne As DataRow In Customer.Dts_PKG.TBL_CUSTOMER_PACKINGLIST.Select("", "", DataViewRowState.ModifiedCurrent)
                If Ligne.Table.Columns.Cast(Of DataColumn)().All(Function(c) Convert.ToString(Ligne(c, DataRowVersion.Original)) = Convert.ToString(Ligne(c))) Then Ligne.RejectChanges()
            Next
        End If
        If Me.Changement OrElse Not Customer.Dts_PKG.GetChanges Is Nothing Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Asks only when something changed; answering No leaves the changes unsaved and the flags
    ''' untouched.
    ''' </summary>
    Public Sub SaveDocument() Implements I_MdiDocument.SaveDocument
        If getChangement() Then
            If MessageBox.Show(ressource.GetString("Question_Save"), ressource.GetString("Title_Customer"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                EnregistreCustomer(True)
            End If
        End If

    End Sub

    Public Sub CloseDocument() Implements I_MdiDocument.CloseDocument
        Close()
    End Sub


#End Region

    ''' <summary>
    ''' The customer's id, code and name are passed to the new status window after it is shown, and
    ''' it opens as a child of this form's own MDI parent.
    ''' </summary>
    Private Sub btn_POStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_POStatus.Click

        Dim IDTiers As Integer
        Dim Code As String

        IDTiers = Customer.IDTiers
        Code = Customer.Code
        Dim Nom As String
        Nom = Customer.Nom


        Dim fen As New FRM_POStatus
        fen.MdiParent = Me.MdiParent
        fen.Show()
        fen.setClient(IDTiers, Code, Nom)
    End Sub


    Private Sub btn_webAccess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_webAccess.Click
        ' Opens a modal dialog for the current customer's IDTiers.
        Dim frm As New frm_webAccess(Customer.IDTiers)
        frm.ShowDialog()
    End Sub

    Private Sub chk_excludeFromStat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_excludeFromStat.CheckedChanged
        If ChargementEnCours = True Then
            Return
        End If
        Changement = True
    End Sub


    ''' <summary>
    ''' An id of 0 or below means no incoterm or day is set, so its check box is unticked and its
    ''' combo disabled. Otherwise the box is ticked, the combo enabled, and the stored id selected.
    ''' </summary>
    Private Sub initIncoDayEnable()

        If Customer.idIncoterm <= 0 Then
            chk_incoterm.Checked = False
            cbx_incoterm.Enabled = False
        Else
            chk_incoterm.Checked = True
            cbx_incoterm.Enabled = True
            cbx_incoterm.SelectedValue = Customer.idIncoterm
        End If
        If Customer.idJours <= 0 Then
            chk_day.Checked = False
            cbx_day.Enabled = False
        Else
            chk_day.Checked = True
            cbx_day.Enabled = True
            cbx_day.SelectedValue = Customer.idJours
        End If

    End Sub

    Private Sub initIncotermAndDay()
        ' The local variable saves the caller's loading state. Loading is forced on so the combo
        ' and check-box handlers ignore the binding; restoring the saved value rather than False
        ' keeps an outer load suppressed.
        Dim ChargementEnCours As Boolean
        ChargementEnCours = Me.ChargementEnCours
        Me.ChargementEnCours = True
        BindIncoterm.DataSource = DonneesStandard
        cbx_day.ValueMember = "ID"
        cbx_day.DisplayMember = "LIBELLE"
        cbx_day.DataSource = DonneesStandard.Jours.Tables(0)
        initIncoDayEnable()


        Me.ChargementEnCours = ChargementEnCours
    End Sub
    ''' <summary>
    ''' The check box only enables or disables the combo and marks the form changed.
    ''' </summary>
    Private Sub chk_incoterm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_incoterm.CheckedChanged
        If ChargementEnCours = True Then
            Return
        End If
        cbx_incoterm.Enabled = chk_incoterm.Checked
        Changement = True
    End Sub

    Private Sub cbx_incoterm_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbx_incoterm.SelectedIndexChanged
        If ChargementEnCours = True Then
            Return
        End If
        Changement = True
    End Sub

    Private Sub chk_day_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_day.CheckedChanged
        If ChargementEnCours = True Then
            Return
        End If
        cbx_day.Enabled = chk_day.Checked
        Changement = True
    End Sub

    Private Sub cbx_day_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbx_day.SelectedIndexChanged
        If ChargementEnCours = True Then
            Return
        End If
        Changement = True
    End Sub


    ''' <summary>
    ''' Without force, nothing happens during loading or once Dts_PKG exists, so the dataset is
    ''' fetched once and later calls keep the user's unsaved edits. With force, it is fetched again
    ''' and replaces the current one.
    ''' </summary>
    Private Sub initPKG(Optional ByVal force As Boolean = False)
        If force = False AndAlso (ChargementEnCours = True OrElse Not Customer.Dts_PKG Is Nothing) Then
            Return
        End If
        bind_pack_UOM.DataSource = DonneesStandard
        cbx_template.DisplayMember = "LIBELLE"
        cbx_template.ValueMember = "ID"
        cbx_template.DataSource = DonneesStandard.getPKG_PrintModelList.Tables(0)
        Customer.Dts_PKG = SPM_Core.Module1.rs_Customer.getCustomer_packingList(Customer.IDTiers)
        ' When the customer has no packing-list row, a blank one is added so the bound controls
        ' have a row to edit. DefaultValue is set before NewRow so that row starts with
        ' PKG_REQUIRED False.
        If Customer.Dts_PKG.TBL_CUSTOMER_PACKINGLIST.Rows.Count = 0 Then
            ' Mono's binding cannot show a null in the check box, which .NET leaves unticked (and saves as 0).
            Customer.Dts_PKG.TBL_CUSTOMER_PACKINGLIST.PKG_REQUIREDColumn.DefaultValue = False
            Customer.Dts_PKG.TBL_CUSTOMER_PACKINGLIST.Rows.Add(Customer.Dts_PKG.TBL_CUSTOMER_PACKINGLIST.NewRow)
        End If
        bind_pkg.DataSource = Customer.Dts_PKG
        ' Positions the binding on the first row, which is the only one added when the table was
        ' empty.
        bind_pkg.MoveFirst()

    End Sub

    ''' <summary>
    ''' Ticking or unticking the lock only marks the form changed; its value is read elsewhere.
    ''' </summary>
    Private Sub chk_lock_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_lock.CheckedChanged
        If ChargementEnCours = True Then
            Return
        End If
        Changement = True

    End Sub


End Class
