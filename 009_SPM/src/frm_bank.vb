' Edits the banks and bank accounts of one third party identified by the constructor argument.
' loadData fetches a CBankAndOutlet through rs_Site and binds its Bank and Account tables to
' Bind_bank and Bind_account, and updateFilter narrows the accounts to the current bank. The two
' PositionChanged handlers give new rows temporary links and defaults and keep the checkboxes and
' enabled state in step with the current rows. On OK, pending edits are committed, verif checks
' the default rules, and only then is everything saved and the form closed.
Imports TalvoVia.Third
Imports TalvoVia
Imports SPM_Core

Public Class frm_bank


    ''' <summary>
    ''' Third-party ID from the constructor; loadData loads with it and btn_ok_Click saves with it.
    ''' </summary>
    Dim m_idtiers As Integer
    ''' <summary>
    ''' Holds both datasets; the bindings, verif and the save all work on this same instance.
    ''' </summary>
    Dim infos As CSite.CBankAndOutlet
    ''' <summary>
    ''' Next temporary ID for a bank added on the form, decreasing -2, -3, ... so each unsaved bank
    ''' is distinct and its accounts can reference it; starting below -1 keeps it apart from the
    ''' "IDBANK = -1" filter that empties the account list.
    ''' </summary>
    Dim m_idBank As Integer = -2

    Dim nolaby As Boolean = False
    ' Mono raises PositionChanged on every ResetBindings of updateFilter, whose handler calls it again.
    Dim m_inUpdateFilter As Boolean = False

    ''' <summary>
    ''' InitializeComponent must run first so the bindings and buttons exist when loadData and
    ''' initDroits touch them.
    ''' </summary>
    Public Sub New(ByVal IDTiers As Integer)

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        m_idtiers = IDTiers
        loadData()
        initDroits()
    End Sub

    ''' <summary>
    ''' Two passes: find the IDDROITACCES of the "Category_Site" category, then apply the rights
    ''' rows of that category. If no such category exists, droit_module stays 0 and only rights with
    ''' IDCATEGORIE 0 are matched.
    ''' </summary>
    Private Sub initDroits()

        Dim droit_module As Integer

        Dim i As Integer

        For i = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1

            If DroitsUtilisateur.Tables("CATEGORIES").Rows(i).Item("LIBELLE") = "Category_Site" Then

                droit_module = DroitsUtilisateur.Tables("CATEGORIES").Rows(i).Item("IDDROITACCES")
                Exit For

            End If

        Next

        For i = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1

            If DroitsUtilisateur.Tables("DROITS").Rows(i).Item("IDCATEGORIE") = droit_module Then

                With DroitsUtilisateur.Tables("DROITS").Rows(i)

                    ' Only the "Right_Bank" right is acted on; any other label in the category is
                    ' ignored.
                    Select Case .Item("LIBELLE")

                        Case "Right_Bank"

                            Dim droitCreer As Boolean
                            ' CREER shows or hides the add and delete buttons of both navigators.
                            droitCreer = .Item("CREER")
                            BindingNavigatorAddNewItem1.Visible = droitCreer
                            BindingNavigatorAddNewItem.Visible = droitCreer
                            BindingNavigatorDeleteItem.Visible = droitCreer
                            BindingNavigatorDeleteItem1.Visible = droitCreer
                            btn_ok.Enabled = droitCreer

                            Dim droitModifier As Boolean
                            droitModifier = .Item("MODIFIER")
                            ' Assigned after the CREER value, so MODIFIER alone decides whether OK
                            ' is enabled.
                            btn_ok.Enabled = droitModifier

                    End Select

                End With

            End If

        Next

    End Sub
    ''' <summary>
    ''' Binding the data fires the PositionChanged handlers; updateFilter then applies the account
    ''' filter for the first bank.
    ''' </summary>
    Private Sub loadData()
        infos = rs_Site.getBankAndAccount(m_idtiers)
        Bind_bank.DataSource = infos.Bank
        Bind_account.DataSource = infos.Account
        Bind_Devise.DataSource = DonneesStandard

        updateFilter()
    End Sub

    ''' <summary>
    ''' Commits pending edits, refreshes both bindings and shows only the current bank's accounts.
    ''' With no current bank, adding accounts is disabled; a bank whose ID is still null leaves the
    ''' previous filter in place.
    ''' </summary>
    Private Sub updateFilter()
        If m_inUpdateFilter Then Return
        m_inUpdateFilter = True
        ' Ending edits before the reset and filter change keeps values typed into the controls in
        ' their rows.
        Bind_bank.EndEdit()
        Bind_account.EndEdit()

        Bind_bank.ResetBindings(False)
        Bind_account.ResetBindings(False)
        If Not Bind_bank.Current Is Nothing Then
            BindingNavigatorAddNewItem1.Enabled = True
            Dim bankRow As DTS_Bank.TBL_BANKRow = CType(CType(Bind_bank.Current, DataRowView).Row, DTS_Bank.TBL_BANKRow)
            If Not bankRow.IsIDNull Then
                Bind_account.Filter = "IDBANK = " & bankRow.ID
            End If
        Else
            BindingNavigatorAddNewItem1.Enabled = False
        End If
        m_inUpdateFilter = False

    End Sub

    Private Sub btn_cancel_Click(sender As System.Object, e As System.EventArgs) Handles btn_cancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Pushes control values into the rows, then reports whether either dataset has added, modified
    ''' or deleted rows; the account dataset is only checked when the bank dataset has none.
    ''' </summary>
    Private Function isSaveNeeded() As Boolean


        Me.Validate()
        Bind_bank.EndEdit()
        Bind_account.EndEdit()
        Bind_bank.ResetBindings(False)
        Bind_account.ResetBindings(False)

        If Not infos.Bank.GetChanges() Is Nothing Then
            Return True
        Else
            If Not infos.Account.GetChanges Is Nothing Then
                Return True
            Else
                Return False
            End If
        End If

    End Function

    Private Sub btn_ok_Click(sender As System.Object, e As System.EventArgs) Handles btn_ok.Click
        Me.Validate()
        ' With nothing changed the form just stays open; it closes only after a successful save.
        If Not isSaveNeeded() Then
            Exit Sub
        End If

        If Not verif() Then
            Exit Sub
        End If

        ' Runs only after verif passes, with the current user's ID.
        rs_Site.saveBankAndOutlet(infos, m_idtiers, User.IDUser)
        Me.Close()
    End Sub

    ''' <summary>
    ''' When a bank becomes current, a new row (null ID) gets the next temporary ID and DEFAUT
    ''' False; for example, the first two added banks get -2 and -3. chk_defaut is then aligned to
    ''' the row: unchecked for a null DEFAUT, otherwise set to the row's value.
    ''' </summary>
    Private Sub Bind_bank_PositionChanged(sender As Object, e As System.EventArgs) Handles Bind_bank.PositionChanged
        If Bind_bank.Position >= 0 AndAlso Not Bind_bank.Current Is Nothing Then
            setBankEnabled(True)

            Dim b As DTS_Bank.TBL_BANKRow = CType(CType(Bind_bank.Current, DataRowView).Row, DTS_Bank.TBL_BANKRow)
            If b.IsIDNull Then
                b.ID = m_idBank
                m_idBank -= 1

                b.DEFAUT = False
            End If

            If b.IsDEFAUTNull And chk_defaut.Checked Then
                chk_defaut.Checked = False
            Else
                If Not b.IsDEFAUTNull AndAlso chk_defaut.Checked <> b.DEFAUT Then
                    chk_defaut.Checked = b.DEFAUT
                End If
            End If

        Else
            setBankEnabled(False)
        End If

        updateFilter()
    End Sub

    Private Sub setBankEnabled(ByVal isEnabled As Boolean)
        tbx_code.Enabled = isEnabled
        tbx_name.Enabled = isEnabled
        tbx_adress.Enabled = isEnabled
        tbx_tel.Enabled = isEnabled
        tbx_fax.Enabled = isEnabled
        chk_defaut.Enabled = isEnabled
    End Sub
    ''' <summary>
    ''' cbx_devise is enabled only when the account is editable and chk_devise is checked, so a
    ''' currency can be chosen only when that option is on.
    ''' </summary>
    Private Sub setAccountEnabled(ByVal isEnabled As Boolean)
        tbx_a_account1.Enabled = isEnabled
        tbx_a_code.Enabled = isEnabled
        tbx_a_nom.Enabled = isEnabled
        tbx_a_swift.Enabled = isEnabled
        tbx_currency1.Enabled = isEnabled

        cbx_devise.Enabled = isEnabled And chk_devise.Checked
        chk_devise.Enabled = isEnabled
        chk_a_default.Enabled = isEnabled
    End Sub
    ''' <summary>
    ''' With no current bank, the filter on the nonexistent ID -1 empties the account list and every
    ''' field is disabled. Otherwise a new account (null IDBANK) gets the current bank's ID, which
    ''' for an unsaved bank is its negative temporary ID, plus DEFAUT False.
    ''' </summary>
    Private Sub Bind_account_PositionChanged(sender As Object, e As System.EventArgs) Handles Bind_account.PositionChanged
        If Bind_bank.Current Is Nothing Then
            Bind_account.Filter = "IDBANK = -1"
            setBankEnabled(False)
            setAccountEnabled(False)
        Else
            setBankEnabled(True)
            If Bind_account.Position >= 0 AndAlso Not Bind_account.Current Is Nothing Then
                setAccountEnabled(True)

                Dim row As DTS_Bank_Account.TBL_BANK_ACCOUNTRow = CType(CType(Bind_account.Current, DataRowView).Row, DTS_Bank_Account.TBL_BANK_ACCOUNTRow)
                Dim rowBank As DTS_Bank.TBL_BANKRow = CType(CType(Bind_bank.Current, DataRowView).Row, DTS_Bank.TBL_BANKRow)

                If row.IsIDBANKNull Then
                    row.IDBANK = rowBank.ID
                    row.DEFAUT = False
                End If

                If row.IsDEFAUTNull And chk_a_default.Checked Then
                    chk_a_default.Checked = False
                Else
                    If Not row.IsDEFAUTNull AndAlso chk_a_default.Checked <> row.DEFAUT Then
                        chk_a_default.Checked = row.DEFAUT
                    End If
                End If

            Else
                setAccountEnabled(False)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Returns False if any rule fails, marking pb_bank or pb_account through err; every check runs
    ''' so all errors show at once. DataTable.Select() with no filter skips deleted rows, so when
    ''' every bank is deleted nothing is checked.
    ''' </summary>
    Private Function verif() As Boolean

        err.Clear()
        Dim ok As Boolean = True

        If infos.Bank.TBL_BANK.Select().Length > 0 Then

            ' Exactly one bank must be default: zero gives Bank_noDefault, two or more give
            ' Bank_TooDefault.
            If infos.Bank.TBL_BANK.Select("DEFAUT = 1").Length < 1 Then
                err.SetError(Me.pb_bank, GetLocalStr("Bank_noDefault"))
                ok = False
            Else
                If infos.Bank.TBL_BANK.Select("DEFAUT = 1").Length > 1 Then
                    err.SetError(Me.pb_bank, GetLocalStr("Bank_TooDefault"))
                    ok = False
                End If
            End If


            Dim i_notDefault As New List(Of Integer)

            For Each row_bank As DTS_Bank.TBL_BANKRow In infos.Bank.TBL_BANK.Rows

                If row_bank.RowState = DataRowState.Deleted Then
                    Continue For
                End If
                ' Each remaining bank needs exactly one default account; deleted accounts are not
                ' counted by Select. SetError replaces the text already set on pb_account, so only
                ' the last failing bank's message stays.
                If infos.Account.TBL_BANK_ACCOUNT.Select("DEFAUT = 1 AND IDBANK = " & row_bank.ID).Length < 1 Then

                    Dim name_bank As String = ""
                    Dim name_account As String = ""

                    If Not row_bank.IsBANKNull Then
                        name_bank = row_bank.BANK
                    End If

                    ' The "[BANK]" placeholder becomes the bank name, or an empty string when the
                    ' name is null.
                    Dim msg As String = GetLocalStr("Bank_account_noDefault").Replace("[BANK]", name_bank)


                    err.SetError(Me.pb_account, msg)

                    ok = False
                Else
                    If infos.Account.TBL_BANK_ACCOUNT.Select("DEFAUT = 1 AND IDBANK = " & row_bank.ID).Length > 1 Then
                        Dim name_bank As String = ""
                        Dim name_account As String = ""

                        If Not row_bank.IsBANKNull Then
                            name_bank = row_bank.BANK
                        End If

                        Dim msg As String = GetLocalStr("Bank_account_TooDefault").Replace("[BANK]", name_bank)
                        err.SetError(Me.pb_account, msg)
                        ok = False
                    End If
                End If

            Next


            ' Within one bank, no two accounts flagged DEFAUTDEVISE may share an IDDEVISE. The
            ' list is cleared for each bank, so the same currency may be flagged in different
            ' banks; two flagged accounts with IDDEVISE 3 in one bank raise the error on the
            ' second.
            Dim lst_devise As New List(Of Integer)
            For Each row_bank As DTS_Bank.TBL_BANKRow In infos.Bank.TBL_BANK.Rows
                lst_devise.Clear()
                If row_bank.RowState = DataRowState.Deleted Then
                    Continue For
                End If
                For Each row As DTS_Bank_Account.TBL_BANK_ACCOUNTRow In infos.Account.TBL_BANK_ACCOUNT.Select("IDBANK = " & row_bank.ID)
                    If row.IsDEFAUTDEVISENull OrElse Not row.DEFAUTDEVISE Then
                        Continue For
                    End If

                    If lst_devise.Contains(row.IDDEVISE) Then
                        Dim msg As String = GetLocalStr("Bank_account_ErrorMultiDevise")
                        err.SetError(Me.pb_account, msg)
                        ok = False
                    Else
                        lst_devise.Add(row.IDDEVISE)
                    End If


                Next
            Next

        End If


        Return ok


    End Function

    ''' <summary>
    ''' Removes every account whose IDBANK equals the current bank's ID, so no account remains
    ''' pointing at the bank being deleted; edits are committed first so the current row is up to
    ''' date.
    ''' </summary>
    Private Sub BindingNavigatorDeleteItem_Click(sender As Object, e As System.EventArgs) Handles BindingNavigatorDeleteItem.Click
        Bind_bank.EndEdit()
        Bind_account.EndEdit()
        Bind_bank.ResetBindings(False)
        Bind_account.ResetBindings(False)
        Dim row As DTS_Bank.TBL_BANKRow = CType(CType(Bind_bank.Current, DataRowView).Row, DTS_Bank.TBL_BANKRow)

        Dim rows() As DataRow = infos.Account.TBL_BANK_ACCOUNT.Select("IDBANK = " & row.ID)

        For Each r As DataRow In rows
            r.Delete()
        Next

    End Sub


    ''' <summary>
    ''' Unchecking clears the current account's IDDEVISE; checking preselects value 2 in the combo
    ''' and unchecks the account default.
    ''' </summary>
    Private Sub chk_devise_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chk_devise.CheckedChanged
        cbx_devise.Enabled = chk_devise.Checked
        If Not chk_devise.Checked Then
            CType(CType(Bind_account.Current, DataRowView).Row, DTS_Bank_Account.TBL_BANK_ACCOUNTRow).SetIDDEVISENull()
        Else
            cbx_devise.SelectedValue = 2
            If chk_a_default.Checked Then
                chk_a_default.Checked = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' When the default box is checked while chk_devise is on, the current account row gets DEFAUT
    ''' True and DEFAUTDEVISE False, and the reset refreshes the bound controls; in every other case
    ''' the row is left alone here.
    ''' </summary>
    Private Sub chk_a_default_CheckedChanged(sender As Object, e As System.EventArgs) Handles chk_a_default.CheckedChanged
        If chk_a_default.Checked Then
            If chk_devise.Checked Then
                CType(CType(Bind_account.Current, DataRowView).Row, DTS_Bank_Account.TBL_BANK_ACCOUNTRow).DEFAUT = True
                CType(CType(Bind_account.Current, DataRowView).Row, DTS_Bank_Account.TBL_BANK_ACCOUNTRow).DEFAUTDEVISE = False
                Bind_account.ResetBindings(False)
            End If
        End If
    End Sub
End Class
