''' <summary>
''' The costs (CFrais) of a document line: each a kind of cost (table FRAIS), an amount and its
''' currency. The total is given in the line's currency with the rates of the document's day.
''' Closing with OK gives DialogResult Yes; the caller's Closing handler then reads GetSetFrais
''' and GetTotalFrais, and the row it came from (GetSetIndexSheetView, GetSetIndexLigne).
''' </summary>
Public Class FRM_Cost
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' AFFICHAGE has the same value as MODIFICATION, so the two cannot be told apart once stored as
    ''' an Integer.
    ''' </summary>
    Public Enum type_fenetre
        CONSULTATION = SPM_Core.Module1.ModeOuverture.Consultation
        MODIFICATION = SPM_Core.Module1.ModeOuverture.Modification
        CREATION = SPM_Core.Module1.ModeOuverture.Creation
        AFFICHAGE = MODIFICATION
    End Enum

    ''' <summary>
    ''' These indexes must follow the order of the columns added to the grid in the constructor;
    ''' LitFrais and the Rows.Add in open read and write cells by them.
    ''' </summary>
    Private Const COL_FRAIS As Integer = 0
    Private Const COL_VALEUR As Integer = 1
    Private Const COL_DEVISE As Integer = 2
    Private Const COL_IDFRAISLIGNE As Integer = 3

    ''' <summary>
    ''' The currency the total is converted into, and also the currency given to a row left with no
    ''' currency in LitFrais.
    ''' </summary>
    Private m_IDDeviseLigne As Integer
    Private m_TauxChange As DataTable
    ''' <summary>
    ''' Nothing stands for "no costs": LitFrais returns Nothing for an empty grid, and GetTotalFrais
    ''' then gives 0.
    ''' </summary>
    Private m_Frais() As TalvoVia.CFrais
    ''' <summary>
    ''' Only Consultation makes the grid read-only in open; any other value, including the default,
    ''' allows editing.
    ''' </summary>
    Private m_Mode As Integer = SPM_Core.Module1.ModeOuverture.Modification
    Private m_IndexLigne, m_IndexSheetView As Integer
    Private FenParent As Form
    Private m_Changement As Boolean

    Private WithEvents GRD_FRAIS As New DataGridView
    Private LBL_TOTAL As New Label
    Private WithEvents BTN_OK As New Button
    Private WithEvents BTN_CANCEL As New Button

    '---------------------------------------------------------------------------
    ' PARAMETRES :
    '   IDDeviseLigne : devise de la ligne, dans laquelle le total est donné
    '   DeviseLigne : son libellé
    '   TauxChange : taux du jour du document (getExchangeRates)
    '---------------------------------------------------------------------------
    Public Sub New(ByVal IDDeviseLigne As Integer, ByVal DeviseLigne As String, ByVal TauxChange As DataTable)
        MyBase.New()
        m_IDDeviseLigne = IDDeviseLigne
        m_TauxChange = TauxChange

        Me.Text = ressource.GetString("Title_Costs")
        Me.ClientSize = New Size(460, 280)
        Me.MinimizeBox = False
        Me.MaximizeBox = False

        GRD_FRAIS.SetBounds(8, 8, 444, 200)
        GRD_FRAIS.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        GRD_FRAIS.AutoGenerateColumns = False
        GRD_FRAIS.AllowUserToAddRows = True
        GRD_FRAIS.AllowUserToDeleteRows = True

        Dim ColFrais As New DataGridViewComboBoxColumn
        ColFrais.HeaderText = "Cost"
        ColFrais.Width = 200
        Dim ColValeur As New DataGridViewTextBoxColumn
        ColValeur.HeaderText = "Value"
        ColValeur.Width = 100
        ' Typed text is parsed as Decimal; text that does not parse raises DataError, which is
        ' cancelled below, so the cell stays in edit instead of showing the grid's error box.
        ColValeur.ValueType = GetType(Decimal)
        Dim ColDevise As New DataGridViewComboBoxColumn
        ColDevise.HeaderText = "Currency"
        ColDevise.Width = 90
        Dim ColID As New DataGridViewTextBoxColumn
        ' The hidden column carries IDFraisLigne through editing, so a cost that was loaded keeps
        ' its id, while a row the user adds reads back as 0.
        ColID.Visible = False
        GRD_FRAIS.Columns.AddRange(New DataGridViewColumn() {ColFrais, ColValeur, ColDevise, ColID})

        ' The combo items come from FillStructureCombo; the DisplayMember and ValueMember below
        ' expect those items to expose Libelle and ID.
        Dim TypesFrais As DataTable = webGeneralData.getListe(TalvoVia.RSGeneralData.TypeParametre.Cost).Tables(0)
        ColFrais.DataSource = FillStructureCombo("IDFRAIS", "LIBELLE", TypesFrais)
        ColFrais.DisplayMember = "Libelle"
        ColFrais.ValueMember = "ID"
        ' The currency id is taken from the first column of the currency table, whatever that
        ' column is named.
        ColDevise.DataSource = FillStructureCombo(DonneesStandard.Devises.Columns(0).ColumnName, "LIBELLE", DonneesStandard.Devises)
        ColDevise.DisplayMember = "Libelle"
        ColDevise.ValueMember = "ID"

        LBL_TOTAL.SetBounds(8, 216, 300, 20)
        ' The Tag holds the line currency label, which AfficheTotal appends to every total it
        ' shows.
        LBL_TOTAL.Tag = DeviseLigne

        BTN_OK.Text = "OK"
        BTN_OK.SetBounds(296, 246, 75, 25)
        BTN_OK.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        BTN_CANCEL.Text = "Cancel"
        BTN_CANCEL.SetBounds(377, 246, 75, 25)
        BTN_CANCEL.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right

        Me.Controls.AddRange(New Control() {GRD_FRAIS, LBL_TOTAL, BTN_OK, BTN_CANCEL})
    End Sub

#Region "Propriétés"

    Public WriteOnly Property FenetreParent() As Form
        Set(ByVal value As Form)
            FenParent = value
        End Set
    End Property

    Public Property Mode() As Integer
        Get
            Return m_Mode
        End Get
        Set(ByVal value As Integer)
            m_Mode = value
        End Set
    End Property

    Public Property GetSetIndexLigne() As Integer
        Get
            Return m_IndexLigne
        End Get
        Set(ByVal value As Integer)
            m_IndexLigne = value
        End Set
    End Property

    Public Property GetSetIndexSheetView() As Integer
        Get
            Return m_IndexSheetView
        End Get
        Set(ByVal value As Integer)
            m_IndexSheetView = value
        End Set
    End Property

    ''' <summary>
    ''' The costs shown when the window opens; after OK, the costs as entered.
    ''' </summary>
    Public Property GetSetFrais() As TalvoVia.CFrais()
        Get
            Return m_Frais
        End Get
        Set(ByVal value As TalvoVia.CFrais())
            m_Frais = value
        End Set
    End Property

    ''' <summary>
    ''' True once the costs have been edited in the window.
    ''' </summary>
    Public ReadOnly Property Changement() As Boolean
        Get
            Return m_Changement
        End Get
    End Property

    ''' <summary>
    ''' The sum of the costs in the line's currency.
    ''' </summary>
    Public ReadOnly Property GetTotalFrais() As Decimal
        Get
            ' This reads m_Frais, not the grid, so it reflects the grid only after OK has copied
            ' the rows back; after Cancel it still totals the costs given before opening.
            Dim Total As Decimal = 0
            If Not m_Frais Is Nothing Then
                For Each Frais As TalvoVia.CFrais In m_Frais
                    Total += ConversionDevise(Frais.Valeur, Frais.IDDevise, m_IDDeviseLigne, m_TauxChange, True)
                Next
            End If
            Return Total
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Shows the window inside the main one, filled with the costs given.
    ''' </summary>
    Public Function open() As Boolean
        ' The grid is rebuilt from m_Frais on every call, so rows from an earlier open do not
        ' stay.
        GRD_FRAIS.Rows.Clear()
        If Not m_Frais Is Nothing Then
            For Each Frais As TalvoVia.CFrais In m_Frais
                GRD_FRAIS.Rows.Add(Frais.IDFrais, Frais.Valeur, Frais.IDDevise, Frais.IDFraisLigne)
            Next
        End If
        ' Read-only mode also hides the new row, blocks deletion and disables OK, so m_Frais
        ' cannot change through this window.
        Dim LectureSeule As Boolean = (m_Mode = SPM_Core.Module1.ModeOuverture.Consultation)
        GRD_FRAIS.ReadOnly = LectureSeule
        GRD_FRAIS.AllowUserToAddRows = Not LectureSeule
        GRD_FRAIS.AllowUserToDeleteRows = Not LectureSeule
        BTN_OK.Enabled = Not LectureSeule
        AfficheTotal()
        ' The flag is reset after the grid is filled, so only edits made after opening count as
        ' changes.
        m_Changement = False
        ' The window is shown modeless, so open returns at once; the result reaches the caller
        ' only through its Closing handler.
        Me.Show()
        Return True
    End Function

    Private Function LitFrais() As TalvoVia.CFrais()
        Dim Liste As New List(Of TalvoVia.CFrais)
        For Each Ligne As DataGridViewRow In GRD_FRAIS.Rows
            ' A row with no cost kind selected is dropped, even if it holds a value or a currency.
            If Ligne.IsNewRow OrElse Ligne.Cells(COL_FRAIS).Value Is Nothing Then Continue For
            Dim Frais As New TalvoVia.CFrais
            Frais.IDFrais = CInt(Ligne.Cells(COL_FRAIS).Value)
            ' FormattedValue gives the label shown in the combo, not the id.
            Frais.Frais = CStr(Ligne.Cells(COL_FRAIS).FormattedValue)
            ' An empty value counts as 0, and an empty currency falls back to the line currency.
            ' For example, a row with value 50 and no currency adds 50 to the total unchanged.
            Frais.Valeur = CDec(If(Ligne.Cells(COL_VALEUR).Value, 0D))
            Frais.IDDevise = CInt(If(Ligne.Cells(COL_DEVISE).Value, m_IDDeviseLigne))
            Frais.IDFraisLigne = CInt(If(Ligne.Cells(COL_IDFRAISLIGNE).Value, 0))
            Liste.Add(Frais)
        Next
        ' An empty grid gives Nothing rather than an empty array, matching how m_Frais marks "no
        ' costs".
        If Liste.Count = 0 Then Return Nothing
        Return Liste.ToArray
    End Function

    Private Sub AfficheTotal()
        ' Unlike GetTotalFrais, this total is read from the grid, so it follows edits as they are
        ' made.
        Dim Total As Decimal = 0
        Dim Frais() As TalvoVia.CFrais = LitFrais()
        If Not Frais Is Nothing Then
            For Each f As TalvoVia.CFrais In Frais
                Total += ConversionDevise(f.Valeur, f.IDDevise, m_IDDeviseLigne, m_TauxChange, True)
            Next
        End If
        ' N2 always shows two decimals: for example, 1234.5 is shown as 1,234.50 in an English
        ' culture, followed by the currency label.
        LBL_TOTAL.Text = Total.ToString("N2") & " " & CStr(LBL_TOTAL.Tag)
    End Sub

    Private Sub GRD_FRAIS_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles GRD_FRAIS.CellValueChanged
        m_Changement = True
        AfficheTotal()
    End Sub

    Private Sub GRD_FRAIS_UserDeletedRow(ByVal sender As Object, ByVal e As DataGridViewRowEventArgs) Handles GRD_FRAIS.UserDeletedRow
        m_Changement = True
        AfficheTotal()
    End Sub

    Private Sub GRD_FRAIS_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles GRD_FRAIS.DataError
        ' Cancelling the error suppresses the default error dialog, and the bad entry must be
        ' corrected before leaving the cell.
        e.Cancel = True
    End Sub

    Private Sub BTN_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTN_OK.Click
        ' EndEdit commits the cell still being edited; without it, the last value typed would be
        ' missing from LitFrais.
        GRD_FRAIS.EndEdit()
        m_Frais = LitFrais()
        ' Yes is the result the caller's Closing handler looks for before reading GetSetFrais.
        Me.DialogResult = DialogResult.Yes
        Me.Close()
    End Sub

    Private Sub BTN_CANCEL_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTN_CANCEL.Click
        ' m_Frais is left as it was, so the costs given before opening are kept.
        Me.DialogResult = DialogResult.No
        Me.Close()
    End Sub

End Class
