' Wizard step that sets the manufacturer for imported part numbers, either as one constant
' manufacturer typed into a lookup box or as a column of the raw import sheet chosen by clicking
' the grid. Load binds the grid to the raw dataset held by the shared import object and starts in
' constant mode. The two radio buttons switch which input is enabled and whether the grid shows.
' AllowNext checks the choice against the manufacturer cache and writes it into the shared object.
' It sets ConstIDFAB and ConstFab with ColFab = -1 for a constant, or ColFab plus a resolved
' idFabriquant and Fabriquant for each row in column mode.
Imports SPM_Core.CacheTools.Tiers

Public Class usr_PNImport_fabriquant_2
    Inherits AMS_Wizard.USR_Wizard
    Dim m_row As Integer
    Dim m_col As Integer
    Dim m_obj As CWiz_importObject_PNImport
    Dim m_bind As New CBindingSourceNotSortable
    Dim m_chargement As Boolean = False

    Private Sub FRM_LISTE_CUSTOMER_Closing(ByVal idTiers As Integer)
    End Sub

    Private Sub usr_PNImport_fabriquant_2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The callback passed here has an empty body, so choosing a manufacturer in the box
        ' triggers nothing else on this page.
        TBX_VendorConstant.initControl(AddressOf Me.FRM_LISTE_CUSTOMER_Closing, True, Nothing)

        Me.grid.Visible = False
        Me.LBL.Enabled = False
        Me.RB_VendorConstant.Checked = True

        m_obj = m_process.DataObject

        m_bind.DataSource = m_obj.DtsRaw
        m_bind.DataMember = m_obj.DtsRaw.Tables(0).TableName
        grid.DataSource = m_bind

        ' Grid rows exist only once the DataSource is set, so this highlight must come after the
        ' binding above.
        grid.Rows(m_obj.rowIndex).DefaultCellStyle.BackColor = Color.LightSteelBlue

        ' Resets the flag so values filled in during loading are not taken as a user edit.
        Me.TBX_VendorConstant.Modified = False

        ' The column box can only be filled by clicking a grid cell.
        TBX_VendorNumeroColonne.ReadOnly = True
    End Sub

    Private Sub RB_LeadtimeConstant_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_VendorConstant.CheckedChanged
        Me.grid.Visible = False
        Me.LBL.Enabled = False
        Me.LBL.Visible = False

        Me.TBX_VendorConstant.Enabled = True
        TBX_VendorNumeroColonne.Enabled = False
    End Sub

    Private Sub RB_LeadtimeAuto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_VendorAuto.CheckedChanged
        Me.grid.Visible = True
        Me.LBL.Enabled = True
        Me.LBL.Visible = True

        Me.TBX_VendorConstant.Enabled = False
        TBX_VendorNumeroColonne.Enabled = True
    End Sub

    Public Overrides ReadOnly Property LeftName() As String
        Get
            Return "Manufacturer"
        End Get
    End Property

    Private Sub grid_CellMouseClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles grid.CellMouseClick
        ' Takes the column name of the first selected cell, so clicking any cell in a column named
        ' "Maker" puts "Maker" in the box.
        Dim s As String = grid.Columns(grid.SelectedCells(0).ColumnIndex).Name
        Me.TBX_VendorNumeroColonne.Text = s
    End Sub

    Public Overrides Function AllowNext() As Boolean

        Dim results As New frm_wizard_invalidFields
        Dim resultat As Boolean = True
        EP.Clear()
        If Me.RB_VendorConstant.Checked Then

            Dim cache As CCacheTiers = CCacheTiers.GetInstance(CCacheTiers.typeReload.OnlyOnLoad, TalvoVia.RSCache.typeCacheTiers.fabricant, False, False)
            Dim idFab As Integer
            ' idFab starts at 0, and a zero after the search is treated below as no unique match.
            cache.searchFromCodeAndName(Me.TBX_VendorConstant.Text, idFab, CCacheTiers.typeSearch.UniqueExclusive)
            If Me.TBX_VendorConstant.Text = "" Or idFab = 0 Then
                Me.EP.SetError(Me.TBX_VendorConstant, "The manufacturer must be selected")
                resultat = False
            Else

                m_obj.ConstIDFAB = idFab
                m_obj.ConstFab = Me.TBX_VendorConstant.Text
                ' -1 records that no sheet column is used for the manufacturer.
                m_obj.ColFab = -1

            End If
        End If

        If Me.RB_VendorAuto.Checked Then
            ' The column index comes from the name shown in the text box.
            If Me.TBX_VendorNumeroColonne.Text <> "" Then m_col = Me.grid.Columns(Me.TBX_VendorNumeroColonne.Text).Index

            If Me.TBX_VendorNumeroColonne.Text = "" Then
                Me.EP.SetError(Me.TBX_VendorNumeroColonne, "This manufacturer column contains unknow name(s) or code(s) - consul the existing vendor list")
                resultat = False
            Else
                m_obj.ColFab = m_col

                'VERIF SI FABRICANTS EXISTENT EN BASE    ==> si non : demande de création

                Dim dtsWrong As System.Data.DataSet = CType(Process.DataObject, CWiz_importObject_PNImport).DtsRawFiltre
                Dim cache As CCacheTiers = CCacheTiers.GetInstance(CCacheTiers.typeReload.OnlyOnLoad, TalvoVia.RSCache.typeCacheTiers.fabricant, False, False)

                Dim _id As Integer
                Dim _val As String
                resultat = True
                ' Rows of the filtered table are matched to m_obj.Result by the same index i.
                For i As Integer = 0 To dtsWrong.Tables(0).Rows.Count - 1

                    'lire chque ligne dont le status = FAB_inconnu
                    If Not m_obj.Result(i).PNIsValidAndNew Then Continue For

                    Dim _name As String = Convert.ToString(dtsWrong.Tables(0).Rows(i).Item(m_col))
                    Dim exist As Boolean = cache.searchFromCodeOrName(_name, _id, _name, CCacheTiers.typeSearch.UniqueExclusive, CCacheTiers.ChampsRecherche.byCodeOrName)
                    Dim ligne As DataRow
                    ligne = dtsWrong.Tables(0).NewRow

                    ' A blank cell is accepted and clears the row's manufacturer, while each
                    ' unknown non-blank name is collected and fails the step.
                    If exist = False And _name <> "" Then
                        resultat = False
                        results.add(_name)
                    Else

                        If _name = "" Then
                            _id = 0
                            _val = ""
                        Else
                            ' Reloads the cached name for the id, so the row stores the cache's
                            ' spelling and not the sheet's text.
                            cache.SearchById(_id, _val, 0, Nothing)
                        End If
                        m_obj.Result(i).idFabriquant = _id
                        m_obj.Result(i).Fabriquant = _val
                    End If

                Next
                m_obj.ConstFab = 0
                If resultat = False Then
                    Me.EP.SetError(Me.TBX_VendorNumeroColonne, "The vendor column contains unknown vendor name or vendor code.")
                    ' Lists every unknown name gathered in the loop in one dialog.
                    results.ShowDialog()
                End If
            End If
        End If
        results.Dispose()
        Return resultat

    End Function

    ''' <summary>
    ''' Left empty because validation and writing to the import object both happen in AllowNext.
    ''' </summary>
    Public Overrides Sub onGoNext()

    End Sub
End Class
