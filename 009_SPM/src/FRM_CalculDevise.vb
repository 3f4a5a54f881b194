' Converts an amount from the currency chosen in the combo into every currency listed in the grid,
' for a chosen date and with a checkbox option passed to each conversion. Load builds the grid,
' then fills the combo and the grid from one cached currency table, then sets the date and the
' default amount. Any change to the amount, the source currency, the date or the checkbox calls
' CalculConversion, but only when the amount is numeric. CalculConversion reads each row's hidden
' currency ID and writes the result into the value column. A user close only hides the form, and
' open() brings that same instance back.
Option Strict On
Imports TalvoVia.RSCache
Imports TalvoVia

Public Class FRM_CalculDevise

    ''' <summary>
    ''' These indexes are used both in the three-entry spreadColumns array and as sheet column
    ''' numbers, so they must stay within 0 to 2.
    ''' </summary>
    Private FPS_COL_IDCURRENCY As Integer = 0
    Private FPS_COL_VALUE As Integer = 1
    Private FPS_COL_CURRENCY As Integer = 2


    ''' <summary>
    ''' Every row of every calculation goes through this one converter. BTN_REFRESH replaces it with
    ''' a new instance, which drops whatever state the old one held.
    ''' </summary>
    Private m_convert As New CConversionDevise

    Private Sub FRM_CalculDevise_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Ré-ouvre la fenêtre
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Sub open()
        ' A minimized window is restored first, because Show and Activate alone would leave it
        ' minimized.
        If (Me.WindowState = FormWindowState.Minimized) Then _
            Me.WindowState = FormWindowState.Normal
        Me.Show()
        Me.Activate()

    End Sub


    Private Sub FRM_CalculDevise_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' A user close is cancelled and the form is hidden, so the instance and its amount,
        ' currency and date stay alive for open() to show again.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Hide()
        End If
    End Sub

    Private Sub FRM_CalculDevise_HelpRequested(ByVal sender As System.Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        ' F1 opens the help for this form through the shared help object.
        CHelp.getInstance.ShowHelp(Me)
    End Sub

    Private Sub FRM_CalculDevise_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

    End Sub

    Private Sub FRM_CalculDevise_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

    End Sub

    Private Sub FRM_CalculDevise_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Active l'ablier d'attente
        '-------------------------
        DebutAttente()

        ' Mise en forme fenêtre
        '----------------------
        InitStyle(Me)

        ' Mise en forme de la grille
        '---------------------------
        MiseEnFormeSpread()

        ' Initialisation des listes déroulantes
        '--------------------------------------
        InitCombo()

        ' Mise en forme de la date
        '-------------------------
        Me.DTP_DATE.CustomFormat = DateCell.UserDefinedFormat
        ' Setting the date can raise ValueChanged, which does nothing until the amount is numeric.
        ' The default amount set next can then trigger the first conversion, because InitCombo has
        ' already filled the combo and the grid.
        Me.DTP_DATE.Value = Date.Now

        ' Valeur par défaut
        '------------------
        Me.TBX_VALEUR.Text = "1"

        ' Fin attente
        '------------
        FinAttente(False)

    End Sub


#Region "Mise en forme"
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Mise en forme du spread
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Private Sub MiseEnFormeSpread()

        ' Définition des colonnes
        '------------------------
        Dim spreadColumns(2) As SpreadColumn

        ' ID
        spreadColumns(FPS_COL_IDCURRENCY).Visible = False
        spreadColumns(FPS_COL_IDCURRENCY).Width = FPS_COLWIDTH_ID
        ' Champs gets the names "ID" and "LIBELLE" here, the same names InitCombo gives the
        ' currency table's first two columns.
        spreadColumns(FPS_COL_IDCURRENCY).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        spreadColumns(FPS_COL_IDCURRENCY).Champs = "ID"

        ' Valeur
        spreadColumns(FPS_COL_VALUE).Visible = True
        spreadColumns(FPS_COL_VALUE).Width = FPS_COLWIDTH_PRICE
        Dim CellType As New FarPoint.Win.Spread.CellType.NumberCellType
        ' Converted values are shown with six decimal places.
        CellType.DecimalPlaces = 6
        spreadColumns(FPS_COL_VALUE).CellType = CellType
        spreadColumns(FPS_COL_VALUE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        ' The value and currency columns are locked, so the grid only displays results and cannot
        ' be edited.
        spreadColumns(FPS_COL_VALUE).Locked = True

        ' Currency
        spreadColumns(FPS_COL_CURRENCY).HeaderText = ressource.GetString("Header_Currency")
        spreadColumns(FPS_COL_CURRENCY).Visible = True
        spreadColumns(FPS_COL_CURRENCY).Width = FPS_COLWIDTH_CURRENCY
        spreadColumns(FPS_COL_CURRENCY).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        spreadColumns(FPS_COL_CURRENCY).Champs = "LIBELLE"
        spreadColumns(FPS_COL_CURRENCY).Locked = True

        ' Paramétrage
        '------------
        InitSpread(FPS_CALCULDEVISE, spreadColumns, 0, FarPoint.Win.Spread.OperationMode.RowMode, 18, True)

    End Sub
#End Region


    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Alimente la liste
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Private Sub InitCombo()

        Try
            ' Liste des devises
            '-----------------
            CBX_DEVISE.DisplayMember = "LIBELLE"
            CBX_DEVISE.ValueMember = "ID"
            ' Only the first table of the cached list is used. Its first two columns are renamed
            ' whatever they were called, so that DisplayMember, ValueMember and the grid's Champs
            ' all find "ID" and "LIBELLE".
            Dim ds As DataSet = DonneesStandard.getListeCacheSimple(TypeCacheSimple.DEVISE)
            Dim dt As DataTable = ds.Tables(0)
            dt.Columns(0).ColumnName = "ID"
            dt.Columns(1).ColumnName = "LIBELLE"
            Me.CBX_DEVISE.DataSource = dt
            ' The grid gets its own copy of the table, so the grid and the combo are bound to
            ' separate DataTable objects that hold the same currency rows.
            Me.FPS_CALCULDEVISE_Sheet1.DataSource = dt.Copy()
            ' This preselects the entry whose ID value is 2. The change can raise
            ' SelectedIndexChanged, which converts only if the amount is already numeric.
            CBX_DEVISE.SelectedValue = 2

        Catch ex As Exception
            ' If loading fails, the message and stack trace are shown in a modal dialog. The combo
            ' and the grid then stay unbound, so later conversions have no rows to fill.
            Dim Msg As New FRM_Erreur(ressource.GetString("Error_GettingCurrenciesList"), _
                                        ex.Message & vbCr & ex.StackTrace, _
                                        ressource.GetString("Title_Currency"), _
                                        FRM_Erreur.MessageErreurIcone.Error)
            Msg.ShowDialog()
            Msg.Dispose()
        End Try

    End Sub


    Private Sub TBX_VALEUR_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TBX_VALEUR.KeyDown

    End Sub


    Private Sub TBX_VALEUR_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBX_VALEUR.TextChanged
        ' A numeric amount recalculates every row and an empty amount clears the column and its
        ' header. Any other non-numeric text leaves the last results on screen.
        If IsNumeric(TBX_VALEUR.Text) Then
            CalculConversion()
        ElseIf TBX_VALEUR.Text = "" Then
            For lg As Integer = 0 To FPS_CALCULDEVISE_Sheet1.RowCount - 1
                FPS_CALCULDEVISE_Sheet1.Cells(lg, FPS_COL_VALUE).Text = ""
            Next
            FPS_CALCULDEVISE_Sheet1.Columns(FPS_COL_VALUE).Label = ""
        End If

    End Sub

    Private Sub CBX_DEVISE_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBX_DEVISE.SelectedIndexChanged
        If IsNumeric(TBX_VALEUR.Text) Then
            CalculConversion()
        End If
    End Sub

    Private Sub CHB_SECRATE_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHB_SECRATE.CheckedChanged
        If IsNumeric(TBX_VALEUR.Text) Then
            CalculConversion()
        End If
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Calcul de la conversion
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Private Sub CalculConversion()
        ' In VB an empty string equals Nothing, so an empty amount skips the whole calculation.
        ' Callers only come here when the amount is numeric.
        If TBX_VALEUR.Text <> Nothing Then
            ' All conversions are computed first and written in a second pass. With zero grid rows
            ' the array is empty and both loops are skipped.
            Dim values(0 To FPS_CALCULDEVISE_Sheet1.RowCount - 1) As Object
            For Lg As Integer = 0 To FPS_CALCULDEVISE_Sheet1.RowCount - 1
                ' Each row converts the amount from the combo's selected ID to that row's hidden
                ' currency ID, using the picked date and the checkbox state.
                Try
                    ' Decimal.Parse reads the amount with the current culture, as IsNumeric does.
                    ' A row whose conversion throws keeps Nothing in values.
                    values(Lg) = m_convert.ConversionDevise( _
                                                Decimal.Parse(TBX_VALEUR.Text), _
                                                CInt(CBX_DEVISE.SelectedValue), _
                                                CInt(FPS_CALCULDEVISE_Sheet1.Cells(Lg, FPS_COL_IDCURRENCY).Value), _
                                                DTP_DATE.Value, _
                                                CHB_SECRATE.Checked _
                                                )
                Catch ex As Exception
                End Try

            Next
            For Lg As Integer = 0 To FPS_CALCULDEVISE_Sheet1.RowCount - 1
                Try
                    ' The result is parsed from its string form. If that fails, including for a
                    ' Nothing entry, the cell is cleared.
                    FPS_CALCULDEVISE_Sheet1.Cells(Lg, FPS_COL_VALUE).Value = Decimal.Parse(CType(values(Lg), String))
                Catch ex As Exception
                    FPS_CALCULDEVISE_Sheet1.Cells(Lg, FPS_COL_VALUE).Text = ""
                End Try
            Next
            ' Every "1" in the resource template becomes the amount text and every "%" becomes the
            ' selected currency's displayed name. For example, with an amount of 250, each "1" in
            ' the template reads "250".
            FPS_CALCULDEVISE_Sheet1.Columns(FPS_COL_VALUE).Label = _
                    ressource.GetString("Header_ReferenceCurrency").Replace("1", Me.TBX_VALEUR.Text).Replace("%", Me.CBX_DEVISE.Text)
        End If
    End Sub

    ''' <summary>
    ''' The date is an argument of every conversion, so changing it recomputes all rows.
    ''' </summary>
    Private Sub DTP_DATE_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DTP_DATE.ValueChanged
        If IsNumeric(TBX_VALEUR.Text) Then
            CalculConversion()
        End If
    End Sub

    Private Sub BTN_REFRESH_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_REFRESH.Click
        ' The converter is rebuilt before recalculating, so the refreshed values come from a fresh
        ' instance rather than the one used so far.
        m_convert = New CConversionDevise
        If IsNumeric(TBX_VALEUR.Text) Then
            CalculConversion()
        End If
    End Sub

    Private Sub FRM_CalculDevise_QueryAccessibilityHelp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.QueryAccessibilityHelpEventArgs) Handles Me.QueryAccessibilityHelp

    End Sub
End Class
