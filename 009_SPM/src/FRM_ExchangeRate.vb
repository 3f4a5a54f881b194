''' <summary>
''' A window that shows and edits the exchange rates for one day, picked from a year, month and day
''' tree. InitArbre builds the tree from dates returned by webRate.GetMinDate. Choosing a day node
''' loads that day's rates through webRate.GetExchangeRates into the FPS_RATE grid and sets
''' CBX_REFERENCE to that day's reference currency. Edits set the Changement flag, and
''' EnregistreTaux asks the user to save before the selected day changes or the form closes.
''' ChargementEnCours is raised while the code fills controls itself, so that those changes are not
''' counted as user edits.
''' </summary>
Public Class FRM_ExchangeRate
    ''' <summary>
    ''' Day to select in the tree when the form loads. The constructor sets it and PositionneJour
    ''' reads it.
    ''' </summary>
    Private DateEnCours As DateTime
    ''' <summary>
    ''' True while the form fills its own controls. CellChanged and
    ''' CBX_REFERENCE_SelectedIndexChanged then neither mark changes nor prompt the user, and
    ''' AfficheInfos leaves the wait cursor alone.
    ''' </summary>
    Private ChargementEnCours As Boolean
    ''' <summary>
    ''' Unsaved-changes flag tested by EnregistreTaux; it is cleared only after a successful save or
    ''' a No answer.
    ''' </summary>
    Private Changement As Boolean = False

    ''' <summary>
    ''' Grid column indexes, also used as indexes into the SpCol array in MiseEnFormeSpread, so they
    ''' must stay distinct values from 0 to 2.
    ''' </summary>
    Private FPS_COL_RATE_IDCURRENCY As Integer = 0
    Private FPS_COL_RATE_RATE As Integer = 1
    Private FPS_COL_RATE_CURRENCY As Integer = 2

    Public Sub New(ByVal DateJour As DateTime)
        MyBase.new()
        'Cet appel est requis par le Concepteur Windows Form.
        InitializeComponent()

        'Ajoute toute initialisation après l'appel InitializeComponent().
        DateEnCours = DateJour
    End Sub

#Region " Routines de gestion de formulaire "
    Private Sub FRM_ExchangeRat_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

    End Sub

    ''' <summary>
    ''' Keeps a single exchange-rate window among the MDI children: if another one exists, this new
    ''' instance is disposed and the existing one is brought forward and restored when minimized.
    ''' MdiParent must be set before the call because it is read here.
    ''' </summary>
    Public Sub open()
        Dim Child As Form
        For Each Child In Me.MdiParent.MdiChildren
            If TypeOf Child Is FRM_ExchangeRate And Not (Child Is Me) Then
                Me.Dispose()
                Child.Activate()
                If Child.WindowState = FormWindowState.Minimized Then Child.WindowState = FormWindowState.Normal
                Exit Sub
            End If
        Next
        Me.Show()
    End Sub

    Private Sub FRM_ExchangeRate_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        'On affiche l'aide. La page affichée dépend du formulaire courant.
        CHelp.getInstance().ShowHelp(Me)
    End Sub

    ''' <summary>
    ''' The order matters: the tree and the combo must be filled before PositionneJour, because
    ''' selecting the day runs AfficheInfos, which walks CBX_REFERENCE.Items. ChargementEnCours
    ''' stays True for the whole load, so that selection neither prompts nor marks changes, and the
    ''' wait cursor is handled only here.
    ''' </summary>
    Private Sub FRM_ExchangeRate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ChargementEnCours = True
        DebutAttente()

        'On met en forme le formulaire
        InitStyle(Me)

        InitArbre()
        InitCombo()
        MiseEnFormeSpread()
        InitModeOuverture()

        PositionneJour()

        FinAttente(False)
        ChargementEnCours = False
    End Sub
#End Region

#Region " traitement des controles "

    ''' <summary>
    ''' Runs before the selection moves, so pending edits still belong to the day being left. Cancel
    ''' or a failed save keeps that day selected with its unsaved grid.
    ''' </summary>
    Private Sub TREE_DAYS_BeforeSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles TREE_DAYS.BeforeSelect
        If EnregistreTaux() = False Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Only day nodes carry a DateTime Tag. Selecting a year or month node hides the grid, the
    ''' reference combo and the date labels instead of loading data.
    ''' </summary>
    Private Sub TREE_DAYS_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TREE_DAYS.AfterSelect
        If TREE_DAYS.SelectedNode IsNot Nothing Then
            If TREE_DAYS.SelectedNode.Tag IsNot Nothing Then
                AfficheInfos(TREE_DAYS.SelectedNode.Tag)
                FPS_RATE.Visible = True
                LBL_LASTUPDATE.Visible = True
                LBL_REFERENCE.Visible = True
                CBX_REFERENCE.Visible = True

                lbl_lastUp.Visible = True
                lbl_lastop.Visible = True
                lbl_lastOperational.Visible = True
            Else
                FPS_RATE.Visible = False
                LBL_LASTUPDATE.Visible = False
                LBL_REFERENCE.Visible = False
                CBX_REFERENCE.Visible = False

                lbl_lastUp.Visible = False
                lbl_lastop.Visible = False
                lbl_lastOperational.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Programmatic writes outside a load, such as the conversion in
    ''' CBX_REFERENCE_SelectedIndexChanged, also reach here and mark the grid as changed.
    ''' </summary>
    Private Sub FPS_RATE_Sheet1_CellChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles FPS_RATE_Sheet1.CellChanged
        If ChargementEnCours = False Then Changement = True
    End Sub

    ''' <summary>
    ''' A user change of reference currency can rebase every rate so that the new reference becomes
    ''' 1. With EUR 1 and USD 1.10, choosing USD divides by 1.10, giving EUR 0.909091 at six
    ''' decimals and USD 1. If no row label matches, or the matching rate is 0, every rate is
    ''' blanked; TauxConversion starts at 0 on each call. With duplicate labels, the last matching
    ''' row wins. Answering No keeps the numbers and only relabels the column.
    ''' </summary>
    Private Sub CBX_REFERENCE_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBX_REFERENCE.SelectedIndexChanged
        Dim i As Integer
        Dim TauxConversion As Decimal
        Dim Reponse As DialogResult

        If ChargementEnCours = False Then
            Changement = True
            Reponse = MessageBox.Show(ressource.GetString("Question_ConvertCurrentRates"), ressource.GetString("Title_ExchangeRates"), MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If Reponse = Windows.Forms.DialogResult.Yes Then
                For i = 0 To FPS_RATE_Sheet1.RowCount - 1
                    If FPS_RATE_Sheet1.Cells(i, FPS_COL_RATE_CURRENCY).Value = CBX_REFERENCE.Text Then
                        TauxConversion = FPS_RATE_Sheet1.Cells(i, FPS_COL_RATE_RATE).Value
                    End If
                Next
                If TauxConversion <> 0 Then
                    For i = 0 To FPS_RATE_Sheet1.RowCount - 1
                        FPS_RATE_Sheet1.Cells(i, FPS_COL_RATE_RATE).Value = FPS_RATE_Sheet1.Cells(i, FPS_COL_RATE_RATE).Value / TauxConversion
                    Next
                Else
                    For i = 0 To FPS_RATE_Sheet1.RowCount - 1
                        FPS_RATE_Sheet1.Cells(i, FPS_COL_RATE_RATE).Text = ""
                    Next
                End If

            End If
        End If

        ' Runs even during loads, so the rate column header always names the currency now shown in
        ' the combo; "%" in the resource text is replaced by it.
        FPS_RATE_Sheet1.Columns(FPS_COL_RATE_RATE).Label = ressource.GetString("Header_ReferenceCurrency").Replace("%", CBX_REFERENCE.Text)
    End Sub

    ''' <summary>
    ''' A Cancel answer or a failed save blocks the close and sets DialogResult to Abort.
    ''' </summary>
    Private Sub FRM_ExchangeRate_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If EnregistreTaux() = False Then
            e.Cancel = True
            Me.DialogResult = Windows.Forms.DialogResult.Abort
        End If
    End Sub

#End Region

#Region " Routines de mise à jour des données du formulaire "

    ''' <summary>
    ''' GetMinDate gives three date strings. Index 0 is the earliest day in the tree. Index 1 is
    ''' shown as the last manual update only when it is not earlier than index 0. Index 2 is the
    ''' last operational day. If fetching or parsing fails, DateMin falls back to now, so the tree
    ''' is cut down to the period ending today.
    ''' </summary>
    Private Sub InitArbre()
        Dim DateMin As Date
        Dim DateLastUp As DateTime = DateTime.Now
        Dim DatesLastUp(3) As Date
        Dim i, j, k, l As Integer

        Try
            ' Récupération de la date de dernière mise à jour manuelle
            Dim dates = webRate.GetMinDate

            DatesLastUp(0) = DateTime.Parse(dates(0))
            DatesLastUp(1) = DateTime.Parse(dates(1))
            DatesLastUp(2) = DateTime.Parse(dates(2))

            DateMin = DatesLastUp(0)

            If DatesLastUp(0) <= DatesLastUp(1) Then
                lbl_lastUp.Text = ressource.GetString("Various_LastManualUpdate").Replace("%", DatesLastUp(1).ToString(DateCell.UserDefinedFormat))
            Else
                lbl_lastUp.Text = ""
            End If

            lbl_lastop.Text = DatesLastUp(2).ToString(DateCell.UserDefinedFormat)

        Catch ex As Exception
            Dim FRM_Erreur As New FRM_Erreur(ressource.GetString("Error_GettingRatesStartingDate"), ex.Message & Chr(13) & ex.StackTrace, ressource.GetString("Title_ExchangeRates"), Global.SPM.FRM_Erreur.MessageErreurIcone.Error)
            FRM_Erreur.ShowDialog()
            FRM_Erreur.Dispose()
            DateMin = DateLastUp

        End Try

        ' The tree ends at the later of now and the last operational day, so an operational day
        ' after today still gets a node.
        If DateLastUp < DatesLastUp(2) Then
            DateLastUp = DatesLastUp(2)
        End If

        ' Ajout des colonnes année
        j = DateLastUp.Year - DateMin.Year + 1
        ' One node per calendar year, newest first: node i is year DateLastUp.Year - i. With
        ' DateMin two years before DateLastUp's year, j = 3.
        Dim nodesYear(j - 1) As TreeNode
        ' Month names come from MonthName under the UI culture. PositionneJour compares them under
        ' the same culture, and both methods restore en-US afterwards.
        Threading.Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.CreateSpecificCulture(Threading.Thread.CurrentThread.CurrentUICulture.Name)
        For i = 0 To j - 1
            nodesYear(i) = New TreeNode(DateLastUp.Year - i)

            If i = 0 Then
                If j = 1 Then
                    ' Single year: months from DateMin's month through DateLastUp's month. Month 3
                    ' to month 7 gives DateDiff 4 plus 1, so 5 month nodes.
                    k = DateDiff(DateInterval.Month, DateMin, DateLastUp) + 1
                Else
                    ' Several years: the newest year lists January through DateLastUp's month.
                    k = DateLastUp.Month
                End If

                Dim nodesMonth(k - 1) As TreeNode
                ' VB evaluates the For limit once, so k can be reused below for day counts without
                ' changing how many months this loop makes.
                For l = 0 To k - 1
                    ' Months are listed backwards from DateLastUp's month. In this first year, k
                    ' never exceeds DateLastUp.Month, so the month number stays at 1 or above.
                    nodesMonth(l) = New TreeNode(MonthName(DateLastUp.Month - l))

                    If l = 0 Then
                        ' mois en cours : On ajoute tous les jours depuis le premier jour du mois en cours 
                        ' jusqu'à aujourd'hui si DateMin n'est pas antérieure à la 1ère date du mois en cours
                        ' et que le mois en cours est le seul mois dans lequel Dateminfait partie
                        If k = 1 And j = 1 Then
                            ' Only when DateMin lies in the same month and year: days from
                            ' DateLastUp.Day down to DateMin.Day. Days 10 to 25 give 16 nodes,
                            ' labelled 25 down to 10.
                            k = DateLastUp.Day - DateMin.Day + 1
                        Else
                            k = DateLastUp.Day
                        End If

                        Dim nodesDay(k - 1) As TreeNode
                        For m As Integer = 0 To k - 1
                            ' Day nodes run from the latest day down. The Tag holds the full date
                            ' that AfficheInfos and EnregistreTaux use.
                            nodesDay(m) = New TreeNode(DateLastUp.Day - m)
                            nodesDay(m).Tag = New DateTime(DateLastUp.Year - i, DateLastUp.Month - l, DateLastUp.Day - m)
                        Next
                        nodesMonth(l).Nodes.AddRange(nodesDay)
                        ' On est pas dans le mois en cours
                    ElseIf (DateLastUp.Year - i <> DateMin.Year Or DateLastUp.Month - l <> DateMin.Month) Then
                        'On ajoute tous les jours du mois
                        k = DateTime.DaysInMonth(DateLastUp.Year - i, DateLastUp.Month - l)
                        Dim nodesDay(k - 1) As TreeNode
                        For m As Integer = 0 To k - 1
                            nodesDay(m) = New TreeNode(DateTime.DaysInMonth(DateLastUp.Year - i, DateLastUp.Month - l) - m)
                            nodesDay(m).Tag = New DateTime(DateLastUp.Year - i, DateLastUp.Month - l, DateTime.DaysInMonth(DateLastUp.Year - i, DateLastUp.Month - l) - m)
                        Next
                        nodesMonth(l).Nodes.AddRange(nodesDay)
                    Else
                        'on ajoute les derniers jours du mois ( en remontant jusqu'au À partir du 1er jour du mois min) 
                        k = DateTime.DaysInMonth(DateLastUp.Year - i, DateLastUp.Month - l) - DateMin.Day + 1
                        Dim nodesDay(k - 1) As TreeNode
                        For m As Integer = 0 To k - 1
                            nodesDay(m) = New TreeNode(DateTime.DaysInMonth(DateLastUp.Year - i, DateLastUp.Month - l) - m)
                            nodesDay(m).Tag = New DateTime(DateLastUp.Year - i, DateLastUp.Month - l, DateTime.DaysInMonth(DateLastUp.Year - i, DateLastUp.Month - l) - m)
                        Next
                        nodesMonth(l).Nodes.AddRange(nodesDay)
                    End If

                Next
                nodesYear(i).Nodes.AddRange(nodesMonth)


            Else
                If i <> j - 1 Then
                    ' Année totalement affichée : on met tous les mois entièrement
                    Dim nodesMonth(11) As TreeNode
                    For l = 0 To 11
                        nodesMonth(l) = New TreeNode(MonthName(12 - l))

                        Dim nodesDay(DateTime.DaysInMonth(DateLastUp.Year - i, 12 - l) - 1) As TreeNode
                        For m As Integer = 0 To DateTime.DaysInMonth(DateLastUp.Year - i, 12 - l) - 1
                            nodesDay(m) = New TreeNode(DateTime.DaysInMonth(DateLastUp.Year - i, 12 - l) - m)
                            nodesDay(m).Tag = New DateTime(DateLastUp.Year - i, 12 - l, DateTime.DaysInMonth(DateLastUp.Year - i, 12 - l) - m)
                        Next
                        nodesMonth(l).Nodes.AddRange(nodesDay)
                    Next
                    nodesYear(i).Nodes.AddRange(nodesMonth)

                Else
                    ' Oldest year: December down to DateMin's month, which is 12 - DateMin.Month +
                    ' 1 nodes. DateMin in month 9 gives four months, from December to September.
                    Dim nodesMonth(12 - DateMin.Month) As TreeNode
                    For l = 0 To 12 - DateMin.Month
                        nodesMonth(l) = New TreeNode(MonthName(12 - l))
                        If l <> 12 - DateMin.Month Then
                            Dim nodesDay(DateTime.DaysInMonth(DateLastUp.Year - i, 12 - l) - 1) As TreeNode
                            For m As Integer = 0 To DateTime.DaysInMonth(DateLastUp.Year - i, 12 - l) - 1
                                nodesDay(m) = New TreeNode(DateTime.DaysInMonth(DateLastUp.Year - i, 12 - l) - m)
                                nodesDay(m).Tag = New DateTime(DateLastUp.Year - i, 12 - l, DateTime.DaysInMonth(DateLastUp.Year - i, 12 - l) - m)
                            Next
                            nodesMonth(l).Nodes.AddRange(nodesDay)
                        Else
                            ' In DateMin's month, the array upper bound DaysInMonth - DateMin.Day
                            ' holds the days from the month end down to DateMin.Day inclusive.
                            Dim nodesDay(DateTime.DaysInMonth(DateLastUp.Year - i, 12 - l) - DateMin.Day) As TreeNode
                            For m As Integer = 0 To DateTime.DaysInMonth(DateLastUp.Year - i, 12 - l) - DateMin.Day
                                nodesDay(m) = New TreeNode(DateTime.DaysInMonth(DateLastUp.Year - i, 12 - l) - m)
                                nodesDay(m).Tag = New DateTime(DateLastUp.Year - i, 12 - l, DateTime.DaysInMonth(DateLastUp.Year - i, 12 - l) - m)
                            Next
                            nodesMonth(l).Nodes.AddRange(nodesDay)
                        End If

                    Next
                    nodesYear(i).Nodes.AddRange(nodesMonth)
                End If


            End If
        Next
        TREE_DAYS.Nodes.AddRange(nodesYear)

        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
    End Sub

    ''' <summary>
    ''' Grid columns bind to the dataset fields IDDEVISE, TAUX and LIBELLE through Champs. The rate
    ''' header is left unset here; CBX_REFERENCE_SelectedIndexChanged fills it.
    ''' </summary>
    Private Sub MiseEnFormeSpread()
        'On met en forme les colonnes
        Dim SpCol(2) As SpreadColumn

        SpCol(FPS_COL_RATE_IDCURRENCY).HeaderText = "IDDEVISE"
        SpCol(FPS_COL_RATE_IDCURRENCY).Visible = False
        SpCol(FPS_COL_RATE_IDCURRENCY).Width = 150
        SpCol(FPS_COL_RATE_IDCURRENCY).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        SpCol(FPS_COL_RATE_IDCURRENCY).Champs = "IDDEVISE"

        SpCol(FPS_COL_RATE_RATE).Visible = True
        SpCol(FPS_COL_RATE_RATE).Width = FPS_COLWIDTH_PRICE
        Dim cellTypeNumber As New FarPoint.Win.Spread.CellType.NumberCellType
        ' Rates are shown to six decimals, which is also the precision a reference conversion
        ' appears with.
        cellTypeNumber.DecimalPlaces = 6
        SpCol(FPS_COL_RATE_RATE).CellType = cellTypeNumber
        SpCol(FPS_COL_RATE_RATE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        SpCol(FPS_COL_RATE_RATE).Champs = "TAUX"

        SpCol(FPS_COL_RATE_CURRENCY).HeaderText = ressource.GetString("Header_Currency")
        SpCol(FPS_COL_RATE_CURRENCY).Visible = True
        SpCol(FPS_COL_RATE_CURRENCY).Width = FPS_COLWIDTH_CURRENCY
        SpCol(FPS_COL_RATE_CURRENCY).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        SpCol(FPS_COL_RATE_CURRENCY).Champs = "LIBELLE"

        InitSpread(FPS_RATE, SpCol, 0, FarPoint.Win.Spread.OperationMode.SingleSelect, 18, True)
        ' The currency label column is locked, so only rates can be edited.
        FPS_RATE_Sheet1.Columns(FPS_COL_RATE_CURRENCY).Locked = True

    End Sub

    ''' <summary>
    ''' Binds the day's rates dataset to the grid and then selects the reference currency stored in
    ''' the first row's IDDEVISEREF.
    ''' </summary>
    Private Sub AfficheInfos(ByVal DateJour As DateTime)
        Dim Donnees As DataSet

        If ChargementEnCours = False Then DebutAttente()
        Try
            Donnees = webRate.GetExchangeRates(DateJour)
            FPS_RATE_Sheet1.DataSource = Donnees

            ' Each SelectedItem assignment below raises SelectedIndexChanged. The flag makes those
            ' events only refresh the header, with no prompt and no change flag. If nothing
            ' matches, or IDDEVISEREF is null, the combo stays on the last item.
            ChargementEnCours = True
            If Donnees.Tables(0).Rows.Count > 0 Then
                For Each col As Object In CBX_REFERENCE.Items
                    CBX_REFERENCE.SelectedItem = col
                    If Not (Donnees.Tables(0).Rows(0)("IDDEVISEREF") Is DBNull.Value) Then
                        If CBX_REFERENCE.SelectedValue = Donnees.Tables(0).Rows(0)("IDDEVISEREF") Then
                            Exit For
                        End If
                    End If
                Next
            End If

            ChargementEnCours = False
        Catch ex As Exception
            Dim FRM_Erreur As New FRM_Erreur(ressource.GetString("Error_GettingExchangeRate"), ex.Message & Chr(13) & ex.StackTrace, ressource.GetString("Title_ExchangeRates"), Global.SPM.FRM_Erreur.MessageErreurIcone.Error)
            FRM_Erreur.ShowDialog()
            FRM_Erreur.Dispose()
        End Try

        ' Inside Load the flag is True, so the wait cursor is left for Load's own FinAttente call.
        If ChargementEnCours = False Then FinAttente(False)
    End Sub

    ''' <summary>
    ''' Finds the node whose year, month name and day texts match DateEnCours, then selects it,
    ''' which raises the selection events that load that day's rates. If the date lies outside the
    ''' tree, nothing is selected.
    ''' </summary>
    Private Sub PositionneJour()
        Threading.Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.CreateSpecificCulture(Threading.Thread.CurrentThread.CurrentUICulture.Name)
        For Each yearNode As TreeNode In TREE_DAYS.Nodes
            If yearNode.Text = DateEnCours.Year Then
                For Each monthNode As TreeNode In yearNode.Nodes
                    If monthNode.Text = MonthName(DateEnCours.Month) Then
                        For Each dayNode As TreeNode In monthNode.Nodes
                            If dayNode.Text = DateEnCours.Day Then TREE_DAYS.SelectedNode = dayNode
                        Next
                    End If
                Next
            End If
        Next
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
    End Sub

    ''' <summary>
    ''' Setting DataSource during Load can raise SelectedIndexChanged. ChargementEnCours is True
    ''' then, so it only sets the rate header.
    ''' </summary>
    Private Sub InitCombo()
        Try
            CBX_REFERENCE.DisplayMember = "LIBELLE"
            CBX_REFERENCE.ValueMember = "IDDEVISE"
            CBX_REFERENCE.DataSource = webGeneralData.getListe(TalvoVia.RSGeneralData.TypeParametre.Currency).Tables(0)
        Catch ex As Exception
            Dim FRM_Erreur As New FRM_Erreur(ressource.GetString("Error_GettingCurrenciesList"), ex.Message & Chr(13) & ex.StackTrace, ressource.GetString("Title_Currency"), Global.SPM.FRM_Erreur.MessageErreurIcone.Error)
            FRM_Erreur.ShowDialog()
            FRM_Erreur.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Returns False when the user cancels or the save fails. Yes sends only the changed rows (GetChanges) with
    ''' the selected reference id. The local DateEnCours hides the field, so the form's starting
    ''' date is not changed.
    ''' </summary>
    Private Function EnregistreTaux() As Boolean
        Dim Reponse As DialogResult
        Dim DateEnCours As Date

        ' Defaults to True, so with no pending changes the day change or the close goes ahead
        ' without a question.
        EnregistreTaux = True
        If Changement Then
            Reponse = MessageBox.Show(ressource.GetString("Question_SaveBeforeClosing"), ressource.GetString("Title_ExchangeRates"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If Reponse = Windows.Forms.DialogResult.Yes Then
                Try
                    ' Read in BeforeSelect or Closing, so the selected node is still the day the
                    ' edits belong to.
                    DateEnCours = TREE_DAYS.SelectedNode.Tag
                    webRate.save(DateEnCours, CType(FPS_RATE_Sheet1.DataSource, DataSet).GetChanges, CBX_REFERENCE.SelectedValue)
                Catch ex As Exception
                    Dim FRM_Erreur As New FRM_Erreur(ressource.GetString("Error_SavingExchangeRate"), ex.Message & Chr(13) & ex.StackTrace, ressource.GetString("Title_ExchangeRates"), Global.SPM.FRM_Erreur.MessageErreurIcone.Error)
                    FRM_Erreur.ShowDialog()
                    FRM_Erreur.Dispose()
                    Return False
                End Try
                ' Cleared only after a successful save; on an exception the flag stays set and the
                ' caller cancels.
                Changement = False
            ElseIf Reponse = Windows.Forms.DialogResult.No Then
                Changement = False
            ElseIf Reponse = Windows.Forms.DialogResult.Cancel Then
                EnregistreTaux = False
            End If
        End If

    End Function

    ''' <summary>
    ''' Looks for the rights row whose LIBELLE is "Category_ExchangeRate". MODIFIER True makes the
    ''' grid editable with multi-range row selection. Otherwise the reference combo is disabled and
    ''' the grid keeps the mode given in MiseEnFormeSpread. Without such a row nothing changes.
    ''' </summary>
    Private Sub InitModeOuverture()
        Dim i As Integer

        For i = 0 To SPM_Core.Module1.DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
            If SPM_Core.Module1.DroitsUtilisateur.Tables("CATEGORIES").Rows(i)("LIBELLE") = "Category_ExchangeRate" Then
                'Valeurs
                If CType(SPM_Core.Module1.DroitsUtilisateur.Tables("CATEGORIES").Rows(i)("MODIFIER"), Boolean) Then
                    FPS_RATE_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.Normal
                    FPS_RATE_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
                    FPS_RATE_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
                Else
                    CBX_REFERENCE.Enabled = False
                End If
            End If
        Next
    End Sub

#End Region

End Class
