' Works out volumetric weights from typed dimensions, adds kit-grid columns for component
' characteristics, shows certification markers with their labels as cell notes, and checks
' price-list rows. CalculMasseVolumique reads unit combos and text boxes and writes a
' three-decimal result back into a text box. Kit characteristic columns are inserted at the end of
' the characteristic block, which shifts the saved column positions, grows
' FPS_COL_PN_KIT_NBCHARACTERISTIC and appends to TabCaracteristiques, so these three must stay in
' step. VerifPriceList calls IsLigneCatValide, which writes a warning note into the row header,
' and then scans those notes for every row.
Imports TalvoVia.FS_Tools

Partial Public Class FRM_PN
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument

#Region "Declarations des variables globales"

    ' pour la gestion des PN de kit. gros bourin, nécessité de refaire une gestion de spreadsheet dynamique (valuable)
#End Region

#Region "Controles"
#End Region

#Region "Méthodes privées"
#Region "Calculs"
    ''' <summary>
    ''' ModeBox picks the box fields (TBX_BOX_*, CBX_BOX_*) or the item fields. Both branches bring
    ''' the three dimensions to centimetres, multiply them and divide by VOLWEIGHT. A unit missing
    ''' from a Select leaves its factor at 0, which forces the result to 0.000.
    ''' </summary>
    Private Sub CalculMasseVolumique(ByVal ModeBox As Boolean)
        ' Fixed divisor applied to the cubic-centimetre figure just before formatting.
        Const VOLWEIGHT As Decimal = 6000
        Dim DimensionInM As Decimal
        Dim WeightInKg As Decimal
        Dim m_WeightKg As Decimal
        Dim volume As Decimal

        If ModeBox Then
            ' In the box branch this factor is multiplied onto each dimension, so it is the number
            ' of centimetres in one unit (mm 0.1, m 100).
            Select Case CBX_BOX_DIM_UNIT.Text
                Case "mm"
                    DimensionInM = 0.1D
                Case "cm"
                    DimensionInM = 1
                Case "dm"
                    DimensionInM = 10
                Case "m"
                    DimensionInM = 100
                Case "km"
                    DimensionInM = 100000
                Case "in"
                    DimensionInM = 2.54D
                Case "ft"
                    DimensionInM = 30.48D
                Case "yd"
                    DimensionInM = 91.44D
                Case "mi"
                    DimensionInM = 160900
            End Select

            '-- Conversion des masses
            Select Case CBX_BOX_WEIGHT_UNIT.Text
                ' These factors turn the chosen weight unit into kilograms and are used as a
                ' divisor further down.
                Case "mg"
                    WeightInKg = 0.000001D
                Case "g"
                    WeightInKg = 0.001D
                Case "kg"
                    WeightInKg = 1
                Case "oz"
                    WeightInKg = 0.02834953D
                Case "lb"
                    WeightInKg = 0.4535924D
            End Select

            '-- Conversion de la masse volumique
            If DimensionInM = 0 Or TBX_BOX_LENGTH.Text = "" Or TBX_BOX_WIDTH.Text = "" Or TBX_BOX_HEIGHT.Text = "" Then
                ' An unknown unit or any empty dimension gives 0 rather than an exception. Text
                ' that is present but not numeric still makes Convert.ToDecimal throw a
                ' FormatException.
                m_WeightKg = 0
            Else
                ' Each dimension is multiplied by the unit factor before multiplying. For example, 60
                ' x 40 x 50 in "cm" with factor 1 gives 120000.
                m_WeightKg = Convert.ToDecimal(TBX_BOX_LENGTH.Text) * DimensionInM * Convert.ToDecimal(TBX_BOX_WIDTH.Text) * DimensionInM * Convert.ToDecimal(TBX_BOX_HEIGHT.Text) * DimensionInM
            End If
            If WeightInKg = 0 Or TBX_BOX_WEIGHT.Text = "" Then
                volume = 0
            Else
                ' The cubic-centimetre figure is divided by the weight unit's factor. With "kg"
                ' (factor 1) it passes through unchanged, and with "g" (0.001) it is multiplied by
                ' 1000.
                volume = m_WeightKg / WeightInKg
            End If
            ' "#0.000" always keeps three decimals and at least one integer digit, for example 30
            ' x 20 x 10 cm in kg gives 6000 / 6000 = "1.000".
            TBX_BOX_VOLWEIGHT.Text = Format(volume / VOLWEIGHT, "#0.000")
        Else
            ' Here the factors are reciprocals (mm 10, m 0.01) and each dimension is divided by
            ' them, which again yields centimetres: 300 mm / 10 = 30 cm.
            Select Case CBX_DIM_UNIT.Text
                Case "mm"
                    DimensionInM = 10
                Case "cm"
                    DimensionInM = 1
                Case "dm"
                    DimensionInM = 0.1D
                Case "m"
                    DimensionInM = 0.01D
                Case "km"
                    DimensionInM = 0.00001D
                Case "in"
                    DimensionInM = 1 / 2.54D
                Case "ft"
                    DimensionInM = 1 / 30.48D
                Case "yd"
                    DimensionInM = 1 / 91.44D
                Case "mi"
                    DimensionInM = 1D / 160900D
            End Select

            '-- Conversion des masses
            Select Case CBX_WEIGHT_UNIT.Text
                Case "mg"
                    WeightInKg = 0.000001D
                Case "g"
                    WeightInKg = 0.001D
                Case "kg"
                    WeightInKg = 1
                Case "oz"
                    WeightInKg = 0.02834953D
                Case "lb"
                    WeightInKg = 0.4535924D
            End Select

            '-- Conversion de la masse volumique
            If DimensionInM = 0 Or TBX_LENGTH.Text = "" Or TBX_WIDTH.Text = "" Or TBX_HEIGHT.Text = "" Then
                m_WeightKg = 0
            Else
                ' Example: 300 x 200 x 100 in "mm" gives 30 x 20 x 10 = 6000 cubic centimetres,
                ' which ends as 1.000 when the unit is "kg".
                m_WeightKg = Convert.ToDecimal(TBX_LENGTH.Text) / DimensionInM * Convert.ToDecimal(TBX_WIDTH.Text) / DimensionInM * Convert.ToDecimal(TBX_HEIGHT.Text) / DimensionInM

            End If
            ' In this branch the guard tests the weight unit combo text, not a weight text box.
            If WeightInKg = 0 Or CBX_WEIGHT_UNIT.Text = "" Then
                volume = 0
            Else
                volume = m_WeightKg / WeightInKg
            End If
            TBX_VOLWEIGHT.Text = Format(volume / VOLWEIGHT, "#0.000")
        End If
    End Sub
#End Region

#Region "Variables"

    ''' <summary>
    ''' Adds one kit grid column for each characteristic of the given component whose
    ''' IDCaracteristique is not yet in TabCaracteristiques. A component whose Caracteristiques
    ''' array is Nothing changes nothing.
    ''' </summary>
    Private Sub AjouteColonnesCaracteristiques(ByVal indexComponent As Integer)
        If Not PN.ComponentsKit(indexComponent).Caracteristiques Is Nothing Then
            Dim listNewColCar As New ArrayList

            ' Only indices into the component's Caracteristiques array are collected here.
            ' TabCaracteristiques is left untouched until the columns exist.
            For car As Integer = 0 To PN.ComponentsKit(indexComponent).Caracteristiques.GetUpperBound(0)
                Dim exist As Boolean = False
                For i As Integer = 0 To TabCaracteristiques.Count - 1
                    If DirectCast(TabCaracteristiques(i), TalvoVia.CCharacteristic).IDCaracteristique = PN.ComponentsKit(indexComponent).Caracteristiques(car).Caracteristique.IDCaracteristique Then
                        exist = True
                        Exit For
                    End If
                Next
                If Not exist Then
                    listNewColCar.Add(car)
                End If
            Next

            Dim nbColAjout As Integer = listNewColCar.Count
            If nbColAjout > 0 Then

                ' Saved column positions at or after the start of the characteristic block move
                ' right by the number of new columns. For example, with the block starting at 5
                ' and two columns added, an INDEX column at 7 becomes 9, while a column at 3
                ' stays.
                If SAVE_FPS_COL_PN_KIT_CHARACTERISTIC <= SAVE_FPS_COL_PN_KIT_INDEX Then SAVE_FPS_COL_PN_KIT_INDEX += nbColAjout
                If SAVE_FPS_COL_PN_KIT_CHARACTERISTIC <= SAVE_FPS_COL_PN_KIT_IDREF Then SAVE_FPS_COL_PN_KIT_IDREF += nbColAjout
                If SAVE_FPS_COL_PN_KIT_CHARACTERISTIC <= SAVE_FPS_COL_PN_KIT_PN Then SAVE_FPS_COL_PN_KIT_PN += nbColAjout
                If SAVE_FPS_COL_PN_KIT_CHARACTERISTIC <= SAVE_FPS_COL_PN_KIT_QTY Then SAVE_FPS_COL_PN_KIT_QTY += nbColAjout
                If SAVE_FPS_COL_PN_KIT_CHARACTERISTIC <= SAVE_FPS_COL_PN_KIT_UOM Then SAVE_FPS_COL_PN_KIT_UOM += nbColAjout

                ' New columns go right after the existing characteristic columns, at start +
                ' current count. They are added to the filter sheet too, so both sheets keep the
                ' same column layout.
                FPS_KIT_Sheet1.Columns.Add(SAVE_FPS_COL_PN_KIT_CHARACTERISTIC + FPS_COL_PN_KIT_NBCHARACTERISTIC, nbColAjout)
                FPS_KIT_FILTRE_Sheet1.Columns.Add(SAVE_FPS_COL_PN_KIT_CHARACTERISTIC + FPS_COL_PN_KIT_NBCHARACTERISTIC, nbColAjout)

                For j As Integer = 0 To listNewColCar.Count - 1
                    Dim idxCar As Integer = CInt(listNewColCar(j))
                    Dim cell As CSpreadCombo = Nothing
                    ' List characteristics get a combo built from their Valeurs, with IDValeur as
                    ' ID and Libelle as text. The others get a plain text cell type below.
                    If PN.ComponentsKit(indexComponent).Caracteristiques(idxCar).Caracteristique.Liste Then
                        Dim listItem(PN.ComponentsKit(indexComponent).Caracteristiques(idxCar).Caracteristique.Valeurs.GetUpperBound(0)) As ComboItem
                        For car As Integer = 0 To PN.ComponentsKit(indexComponent).Caracteristiques(idxCar).Caracteristique.Valeurs.GetUpperBound(0)
                            listItem(car) = New ComboItem
                            listItem(car).m_ID = PN.ComponentsKit(indexComponent).Caracteristiques(idxCar).Caracteristique.Valeurs(car).IDValeur
                            listItem(car).m_Libelle = PN.ComponentsKit(indexComponent).Caracteristiques(idxCar).Caracteristique.Valeurs(car).Libelle
                        Next
                        cell = New CSpreadCombo(listItem, -1)
                    End If

                    ' The column index relies on TabCaracteristiques.Count equalling the number of
                    ' characteristic columns already placed. The Add below raises it by one, so
                    ' each new characteristic lands one column further right.
                    Dim col As Integer = SAVE_FPS_COL_PN_KIT_CHARACTERISTIC + TabCaracteristiques.Count
                    FPS_KIT_Sheet1.Columns(col).Width = Constantes.FPS_COLWIDTH_CHARACTERISTIC
                    FPS_KIT_Sheet1.Columns(col).Label = PN.ComponentsKit(indexComponent).Caracteristiques(idxCar).Caracteristique.Caracteristique
                    FPS_KIT_Sheet1.Columns(col).Visible = Constantes.FPS_COL_PN_KIT_CHARACTERISTIC_VISIBLE
                    FPS_KIT_Sheet1.Columns(col).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
                    FPS_KIT_Sheet1.Columns(col).Locked = True

                    ' The filter sheet gets width, visibility and locking, but no label or cell
                    ' type.
                    FPS_KIT_FILTRE_Sheet1.Columns(col).Width = Constantes.FPS_COLWIDTH_CHARACTERISTIC
                    FPS_KIT_FILTRE_Sheet1.Columns(col).Visible = Constantes.FPS_COL_PN_KIT_CHARACTERISTIC_VISIBLE
                    FPS_KIT_FILTRE_Sheet1.Columns(col).Locked = True

                    If Not cell Is Nothing Then
                        FPS_KIT_Sheet1.Columns(col).CellType = cell
                    Else
                        FPS_KIT_Sheet1.Columns(col).CellType = New FarPoint.Win.Spread.CellType.TextCellType
                    End If

                    TabCaracteristiques.Add(PN.ComponentsKit(indexComponent).Caracteristiques(CInt(listNewColCar(j))).Caracteristique)
                Next
                ' Keeps the count of characteristic columns in step with TabCaracteristiques,
                ' since the next call uses it as its insertion point.
                FPS_COL_PN_KIT_NBCHARACTERISTIC += nbColAjout

            End If
        End If

    End Sub

#End Region

    ''' <summary>
    ''' The catalogue entry is found through the index stored in the row's
    ''' FPS_COL_PN_PRICELIST_INDEX cell, not through the grid row number.
    ''' </summary>
    Private Sub afficheCertificationsPriceList(ByVal row As Integer)
        AfficheCertif(FPS_PRICELIST_Sheet1.Cells(row, Constantes.FPS_COL_PN_PRICELIST_CERTIF), PN.Catalogue(CInt(FPS_PRICELIST_Sheet1.Cells(row, Constantes.FPS_COL_PN_PRICELIST_INDEX).Value)).Certif)
    End Sub

    ''' <summary>
    ''' Assumes sheet row i matches row i of the "Details" table. A row with at least one matching
    ''' "Certifications" record gets the Certif image at the right of the cell and a note listing
    ''' the labels. Any other row is reset to a plain cell with no note.
    ''' </summary>
    Private Sub AfficheCertifications(ByRef DataSet As DataSet, ByVal SheetView As FarPoint.Win.Spread.SheetView, ByVal Column As Integer)
        For i As Integer = 0 To SheetView.RowCount - 1
            ' FindRows needs the view sorted on the search key, hence the "IDLGNE" sort.
            Dim dv As DataView = New DataView(DataSet.Tables("Certifications"), "", "IDLGNE", DataViewRowState.CurrentRows)
            Dim RowsCertif As DataRowView() = dv.FindRows(DataSet.Tables("Details").Rows(i).Item("IDLGNE"))

            If Not RowsCertif.GetUpperBound(0) = -1 Then
                Dim bg As New FarPoint.Win.Spread.CellType.GeneralCellType()

                bg.BackgroundImage = New FarPoint.Win.Picture(DirectCast(SPM.images.GetObject("Certif"), Image))
                bg.BackgroundImage.AlignHorz = FarPoint.Win.HorizontalAlignment.Right

                Dim note As New System.Text.StringBuilder()

                Dim j As Integer
                ' Every label but the last is followed by a CR LF pair. After the loop j equals
                ' the upper bound, so the last label is added with no trailing break: three labels
                ' give "A", CR LF, "B", CR LF, "C", and a single label gives just "A".
                For j = 0 To RowsCertif.GetUpperBound(0) - 1
                    note.Append(RowsCertif(j).Item("LIBELLE"))
                    note.Append(vbCr).Append(vbLf)
                Next
                note.Append(RowsCertif(j).Item("LIBELLE"))

                SheetView.Cells(i, Column).CellType = bg
                SheetView.Cells(i, Column).Note = note.ToString
            Else
                SheetView.Cells(i, Column).CellType = New FarPoint.Win.Spread.CellType.GeneralCellType
                SheetView.Cells(i, Column).Note = Nothing
            End If
        Next
    End Sub

    ''' <summary>
    ''' Records the row in lastindexLigne before the lookup, then reads the line ID from the
    ''' "idLgne" column of the first table in the sheet's DataSet. The sheet's DataSource must be a
    ''' DataSet, and indexLigne must be a row of that table.
    ''' </summary>
    Private Function GetCertifications(ByVal indexLigne As Integer, ByVal SheetView As FarPoint.Win.Spread.SheetView) As TalvoVia.CCert
        lastindexLigne = indexLigne
        Dim DataSet = CType(SheetView.DataSource, DataSet)
        Return SPM_Core.Module1.rs_PN.getListeCertifs(CInt(DataSet.Tables(0).Rows(lastindexLigne)("idLgne")))
    End Function

    ''' <summary>
    ''' Marks the part number and description boxes as compulsory by giving them the
    ''' compulsory-field background colour.
    ''' </summary>
    Private Sub InitChampsObligatoires()
        TBX_PN.BackColor = Constantes.K_COLOR_FORM_COMPULSORYFIELD
        TBX_DESCRIPTION.BackColor = Constantes.K_COLOR_FORM_COMPULSORYFIELD
    End Sub

    ''' <summary>
    ''' Loads the default base unit of measure, where element 0 is its ID and element 1 its label.
    ''' An ID of 0 leaves PN and the text box as they were.
    ''' </summary>
    Private Sub GetUOMBase()
        Try
            Dim UOM = webGeneralData.getDefaut(TalvoVia.RSGeneralData.TypeParametre.UniteDeBase)
            If UOM(0) <> 0 Then
                PN.IDUOMBase = UOM(0)
                PN.UOMBase = UOM(1)
                TBX_BASEUOM.Text = PN.UOMBase
            End If
        Catch ex As Exception
            ' Any failure is shown in a modal error dialog with the message and stack trace, and
            ' PN keeps its previous base unit.
            Dim frm As New FRM_Erreur(ressource.GetString("Error_GettingUOM"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_PN"), FRM_Erreur.MessageErreurIcone.Error)
            frm.ShowDialog()
            frm.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when the given row is invalid or when any row of the price list still carries a
    ''' warning note, so the result covers the whole list, not only this row. Unless flagAsError is
    ''' set, the row header's warning column is then shown or hidden to match.
    ''' </summary>
    Private Function VerifPriceList(ByVal RowIndex As Integer, Optional ByVal flagAsError As Boolean = False) As Boolean
        Dim retour As Boolean = False
        If Not IsLigneCatValide(RowIndex) Then
            retour = True
        Else
            ' This scan runs only when the row itself is valid, and by then IsLigneCatValide has
            ' already cleared that row's note, so it finds warnings left on other rows. In VB a
            ' Nothing note compares equal to "", so cells never given a note count as clear.
            For i As Integer = 0 To FPS_PRICELIST_Sheet1.RowCount - 1
                If FPS_PRICELIST_Sheet1.RowHeader.Cells(i, 1).Note <> "" Then
                    retour = True
                    Exit For
                End If
            Next
        End If

        ' Visibility is changed only when it differs from the result, so the filter sheet's header
        ' column width changes by 20 just once per switch.
        If Not flagAsError Then
            If retour = True AndAlso FPS_PRICELIST_Sheet1.RowHeader.Columns(1).Visible = False Then
                FPS_PRICELIST_Sheet1.RowHeader.Columns(1).Visible = True
                Dim col = FPS_PRICELIST_FILTRE_Sheet1.RowHeader.Columns(0)
                col.Width += 20
            ElseIf retour = False AndAlso FPS_PRICELIST_Sheet1.RowHeader.Columns(1).Visible = True Then
                FPS_PRICELIST_Sheet1.RowHeader.Columns(1).Visible = False
                Dim col = FPS_PRICELIST_FILTRE_Sheet1.RowHeader.Columns(0)
                col.Width -= 20
            End If
        End If

        Return retour
    End Function

    ''' <summary>
    ''' Checks one price-list row and writes the outcome into row header column 1. A failing row
    ''' gets a warning image with a note, and a passing row gets a plain cell with an empty note.
    ''' </summary>
    Private Function IsLigneCatValide(ByVal RowIndex As Integer) As Boolean
        Dim FieldIsMissing As String = ""
        Dim msgError As String = ""
        Dim msgTmp As String
        Dim IsValide As Boolean = True

        ' Missing fields are collected as a comma-separated list of their localized header texts.
        If IsValueNotSelected(FPS_PRICELIST_Sheet1.Cells(RowIndex, Constantes.FPS_COL_PN_PRICELIST_COND).Value) Then
            If FieldIsMissing <> "" Then FieldIsMissing &= ", "
            FieldIsMissing &= ressource.GetString("Header_Cond")
            IsValide = False
        End If
        If IsValueNotSelected(FPS_PRICELIST_Sheet1.Cells(RowIndex, Constantes.FPS_COL_PN_PRICELIST_UOM).Value) Then
            If FieldIsMissing <> "" Then FieldIsMissing &= ", "
            FieldIsMissing &= ressource.GetString("Header_UOM")
            IsValide = False
        End If
        If IsValueNotSelected(FPS_PRICELIST_Sheet1.Cells(RowIndex, Constantes.FPS_COL_PN_PRICELIST_CURRENCY).Value) Then
            If FieldIsMissing <> "" Then FieldIsMissing &= ", "
            FieldIsMissing &= ressource.GetString("Header_Currency")
            IsValide = False
        End If
        ' A MaxQty of 0 or less skips the range check. Otherwise MaxQty must not be below MinQty,
        ' so min 10 with max 5 fails while min 10 with max 10 passes.
        If FPS_PRICELIST_Sheet1.Cells(RowIndex, Constantes.FPS_COL_PN_PRICELIST_MAXQTY).Value > 0 Then
            If FPS_PRICELIST_Sheet1.Cells(RowIndex, Constantes.FPS_COL_PN_PRICELIST_MAXQTY).Value < FPS_PRICELIST_Sheet1.Cells(RowIndex, Constantes.FPS_COL_PN_PRICELIST_MINQTY).Value Then
                If FieldIsMissing <> "" Then FieldIsMissing &= ", "
                FieldIsMissing &= ressource.GetString("Header_MinQty") & " <= " & ressource.GetString("Header_MaxQty")
                IsValide = False
            End If
        End If
        For i As Integer = 0 To FPS_PRICELIST_Sheet1.RowCount - 1
            ' A stored catalogue index beyond PN.Catalogue stops the duplicate scan. If the tested
            ' row has one, the scan ends at once; if another row has one, the scan ends when it
            ' reaches that row.
            If FPS_PRICELIST_Sheet1.Cells(RowIndex, Constantes.FPS_COL_PN_PRICELIST_INDEX).Value >= PN.Catalogue.Length Then Exit For
            If FPS_PRICELIST_Sheet1.Cells(i, Constantes.FPS_COL_PN_PRICELIST_INDEX).Value >= PN.Catalogue.Length Then Exit For

            ' A duplicate is another row for the same IDTiers with equal condition, unit, minimum
            ' quantity, price date and maximum quantity. The first one found adds the
            ' existing-price error and ends the scan.
            If i <> RowIndex AndAlso (PN.Catalogue(CInt(FPS_PRICELIST_Sheet1.Cells(i, Constantes.FPS_COL_PN_PRICELIST_INDEX).Value)).IDTiers = PN.Catalogue(CInt(FPS_PRICELIST_Sheet1.Cells(RowIndex, Constantes.FPS_COL_PN_PRICELIST_INDEX).Value)).IDTiers) Then
                If FPS_PRICELIST_Sheet1.Cells(i, Constantes.FPS_COL_PN_PRICELIST_COND).Value = FPS_PRICELIST_Sheet1.Cells(RowIndex, Constantes.FPS_COL_PN_PRICELIST_COND).Value AndAlso FPS_PRICELIST_Sheet1.Cells(i, Constantes.FPS_COL_PN_PRICELIST_UOM).Value = FPS_PRICELIST_Sheet1.Cells(RowIndex, Constantes.FPS_COL_PN_PRICELIST_UOM).Value AndAlso FPS_PRICELIST_Sheet1.Cells(i, Constantes.FPS_COL_PN_PRICELIST_MINQTY).Value = FPS_PRICELIST_Sheet1.Cells(RowIndex, Constantes.FPS_COL_PN_PRICELIST_MINQTY).Value AndAlso FPS_PRICELIST_Sheet1.Cells(i, Constantes.FPS_COL_PN_PRICELIST_PRICE_DATE).Value = FPS_PRICELIST_Sheet1.Cells(RowIndex, Constantes.FPS_COL_PN_PRICELIST_PRICE_DATE).Value AndAlso FPS_PRICELIST_Sheet1.Cells(i, Constantes.FPS_COL_PN_PRICELIST_MAXQTY).Value = FPS_PRICELIST_Sheet1.Cells(RowIndex, Constantes.FPS_COL_PN_PRICELIST_MAXQTY).Value Then
                    msgError &= ressource.GetString("Error_ExistingPrice")
                    IsValide = False
                    Exit For
                End If
            End If
        Next

        msgTmp = ""

        ' The note puts the compulsory-field line first. When both kinds of problem apply, a blank
        ' line separates it from the duplicate error.
        If FieldIsMissing <> "" Then
            msgTmp &= ressource.GetString("Various_FieldCompulsory") & " : " & FieldIsMissing
        End If
        If msgError <> "" Then
            If msgTmp <> "" Then
                msgTmp &= vbCrLf & vbCrLf
            End If
            msgTmp &= msgError
        End If

        If msgTmp <> "" Then
            Dim cell_action As New FarPoint.Win.Spread.CellType.GeneralCellType

            cell_action.BackgroundImage = New FarPoint.Win.Picture(DirectCast(SPM.images.GetObject("Warning"), Image))
            cell_action.BackgroundImage.AlignHorz = FarPoint.Win.HorizontalAlignment.Right

            FPS_PRICELIST_Sheet1.RowHeader.Cells(RowIndex, 1).CellType = cell_action
            FPS_PRICELIST_Sheet1.RowHeader.Cells(RowIndex, 1).Note = msgTmp
        Else
            FPS_PRICELIST_Sheet1.RowHeader.Cells(RowIndex, 1).CellType = New FarPoint.Win.Spread.CellType.GeneralCellType
            FPS_PRICELIST_Sheet1.RowHeader.Cells(RowIndex, 1).Note = ""
        End If

        Return IsValide
    End Function
#End Region

End Class
