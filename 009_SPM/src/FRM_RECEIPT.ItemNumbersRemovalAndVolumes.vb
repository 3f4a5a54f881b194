' Maintains the receipt form's grids. Each sheet row stores in its INDEX column the position of
' its record in Reception.Lignes or Reception.Colis, and the methods go through that index to read
' and write the records. Deleting a line or a package closes the gap in the ranks or numbers of
' the other records, marks each touched record in EtatsLignes or EtatsColis, and sets Changement.
' AfficheNumeroItem builds the row header labels from those ranks, so it reads the values that
' deletion rewrites. The other methods work out package volume and volumetric weight and set or
' clear warning notes on a row.
Imports VB = Microsoft.VisualBasic
Imports System.Windows
Imports System.Data
Imports SPM.Voyager
Imports TalvoVia
Imports SPM_Core
Imports FarPoint
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.Windows.Forms
Imports SPM.Constantes
Imports SPM.Module1
Imports AMS.ExcelTools
Imports System.Drawing.Printing
Imports System.Drawing
Imports Microsoft.Reporting.WinForms
Partial Public Class FRM_RECEIPT
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument, IDoc

    ''' <summary>
    ''' Walks the rows from top to bottom and labels each row header. Main rows get a bold,
    ''' left-aligned number, and interchange rows get an italic, right-aligned "ALT n". Split rows
    ''' are skipped.
    ''' </summary>
    Private Sub AfficheNumeroItem()
        Dim NumeroP As Integer = 0
        'Défini le numéro de l'article parent d'un select d'articles
        Dim NumeroS As Integer = 0
        'Défini le Numéro de l'article fils d'un select d'articles
        Dim EnregParent As Integer = -1
        'Retient l'index de la ligne du parent du fils courant
        Dim EnregExParent As Integer = -1
        'Retient l'index de la ligne du parent du fils précédent
        For i As Integer = 0 To FPS_RECEIPT_Sheet1.RowCount - 1
            ' The main-row counter goes up only when the IDPN differs from the previous main row's
            ' IDPN. For example, main rows with IDPN 5, 5 and 7 are labelled 1, 1 and 2. The
            ' alternate counter restarts at each main row.
            If LignePrincipale(i, FPS_RECEIPT_Sheet1) = True And LigneSplit(i, FPS_RECEIPT_Sheet1) = False Then
                NumeroS = 0
                If EnregExParent <> -1 Then
                    If FPS_RECEIPT_Sheet1.Cells(EnregExParent, SAVE_FPS_COL_RECEIPT_IDPN).Value <> FPS_RECEIPT_Sheet1.Cells(i, SAVE_FPS_COL_RECEIPT_IDPN).Value Then
                        NumeroP = NumeroP + 1
                    End If
                Else
                    NumeroP = NumeroP + 1
                End If
                If TypeOf FPS_RECEIPT_Sheet1.RowHeader.Cells(i, 0).CellType Is CellType.ButtonCellType Then
                    CType(FPS_RECEIPT_Sheet1.RowHeader.Cells(i, 0).CellType, CellType.ButtonCellType).Text = NumeroP
                Else
                    FPS_RECEIPT_Sheet1.RowHeader.Cells(i, 0).CellType = getRowHeader(NumeroP, Nothing)
                End If
                FPS_RECEIPT_Sheet1.RowHeader.Cells(i, 0).HorizontalAlignment = CellHorizontalAlignment.Left
                FPS_RECEIPT_Sheet1.RowHeader.Cells(i, 0).Font = New Font(FPS_RECEIPT_Sheet1.RowHeader.DefaultStyle.Font, System.Drawing.FontStyle.Bold)
                EnregExParent = i
                EnregParent = -1
            Else
                ' Alternates that follow each other with the same IDPN keep the same counter
                ' value, because EnregParent tracks the previous alternate and is reset to -1 by
                ' each main row.
                If LigneInterchange(i, FPS_RECEIPT_Sheet1) = True And LigneSplit(i, FPS_RECEIPT_Sheet1) = False Then
                    If EnregParent <> -1 Then
                        If FPS_RECEIPT_Sheet1.Cells(EnregParent, SAVE_FPS_COL_RECEIPT_IDPN).Value <> FPS_RECEIPT_Sheet1.Cells(i, SAVE_FPS_COL_RECEIPT_IDPN).Value Then
                            NumeroS = NumeroS + 1
                        End If
                    Else
                        NumeroS = NumeroS + 1
                    End If
                    ' Looks for the first earlier main row whose record Rang equals this row's
                    ' RANGPARENT, and copies that row's header number. This works because rows
                    ' before i have already been labelled in this pass. If no row matches, the
                    ' counter value is kept.
                    Dim ReferenceParent As Integer = CInt(FPS_RECEIPT_Sheet1.Cells(i, SAVE_FPS_COL_RECEIPT_RANGPARENT).Value)
                    For j As Integer = 0 To i - 1
                        Dim ligne As Integer = CInt(FPS_RECEIPT_Sheet1.Cells(j, SAVE_FPS_COL_RECEIPT_INDEX).Value)
                        If ligne >= 0 Then
                            If LignePrincipale(j, FPS_RECEIPT_Sheet1) Then
                                If Reception.Lignes(ligne).Rang = ReferenceParent Then
                                    If FPS_RECEIPT_Sheet1.RowHeader.Cells(j, 0).CellType Is Nothing Then
                                        FPS_RECEIPT_Sheet1.RowHeader.Cells(j, 0).CellType = New ButtonCellType
                                    End If
                                    NumeroS = CInt(CType(FPS_RECEIPT_Sheet1.RowHeader.Cells(j, 0).CellType, ButtonCellType).Text)
                                    Exit For
                                End If
                            End If
                        End If
                    Next
                    ' For example, an alternate whose parent main row is labelled 3 becomes "ALT
                    ' 3". An existing button cell only has its text replaced; otherwise a new
                    ' header cell type is built.
                    If TypeOf FPS_RECEIPT_Sheet1.RowHeader.Cells(i, 0).CellType Is CellType.ButtonCellType Then
                        CType(FPS_RECEIPT_Sheet1.RowHeader.Cells(i, 0).CellType, CellType.ButtonCellType).Text = "ALT " & NumeroS
                    Else
                        FPS_RECEIPT_Sheet1.RowHeader.Cells(i, 0).CellType = getRowHeader("ALT " & NumeroS, Nothing)
                    End If
                    FPS_RECEIPT_Sheet1.RowHeader.Cells(i, 0).HorizontalAlignment = CellHorizontalAlignment.Right
                    FPS_RECEIPT_Sheet1.RowHeader.Cells(i, 0).Font = New Font(FPS_RECEIPT_Sheet1.RowHeader.DefaultStyle.Font, System.Drawing.FontStyle.Italic)
                    EnregParent = i
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Removes a receipt line from the ranking and shifts the ranks that come after it down by one.
    ''' Ligne is a row of SheetView, and its INDEX cell gives the record in Reception.Lignes.
    ''' </summary>
    Private Sub SupprimerLigneReception(ByVal SheetView As FarPoint.Win.Spread.SheetView, ByVal Ligne As Integer)
        Dim ligneReceipt As Integer = CInt(SheetView.Cells(Ligne, SAVE_FPS_COL_RECEIPT_INDEX).Value)
        'Reinitialisation des rangs des ligne suivante
        For i As Integer = 0 To FPS_RECEIPT_Sheet1.RowCount - 1
            ' Group rows are skipped, and so are rows whose stored index lies beyond the Lignes
            ' array.
            If LigneGroupe(i, FPS_RECEIPT_Sheet1) OrElse Not (FPS_RECEIPT_Sheet1.Cells(i, SAVE_FPS_COL_RECEIPT_INDEX).Value <= Reception.Lignes.GetUpperBound(0)) Then Continue For
            ' RangParent is lowered in both the record and the sheet cell so that the two stay
            ' equal. For example, if rank 3 is deleted, a RANGPARENT of 4 becomes 3. A RANGPARENT
            ' equal to 3 is left as it is.
            If Reception.Lignes(CInt(FPS_RECEIPT_Sheet1.Cells(i, SAVE_FPS_COL_RECEIPT_INDEX).Value)).RangParent > Reception.Lignes(ligneReceipt).Rang Then
                Reception.Lignes(CInt(FPS_RECEIPT_Sheet1.Cells(i, SAVE_FPS_COL_RECEIPT_INDEX).Value)).RangParent -= 1
                FPS_RECEIPT_Sheet1.Cells(i, SAVE_FPS_COL_RECEIPT_RANGPARENT).Value -= 1
                EtatsLignes(CInt(FPS_RECEIPT_Sheet1.Cells(i, SAVE_FPS_COL_RECEIPT_INDEX).Value)) = Etat.Change
            End If
            ' The deleted record's own Rang is never greater than itself, so it is left unchanged.
            ' Ranks 4 and 5 become 3 and 4.
            If Reception.Lignes(CInt(FPS_RECEIPT_Sheet1.Cells(i, SAVE_FPS_COL_RECEIPT_INDEX).Value)).Rang > Reception.Lignes(ligneReceipt).Rang Then
                Reception.Lignes(CInt(FPS_RECEIPT_Sheet1.Cells(i, SAVE_FPS_COL_RECEIPT_INDEX).Value)).Rang -= 1
                EtatsLignes(CInt(FPS_RECEIPT_Sheet1.Cells(i, SAVE_FPS_COL_RECEIPT_INDEX).Value)) = Etat.Change
            End If
        Next
        ' The next rank to hand out shrinks by one, in step with the shifted ranks.
        RangNouvelleLigne = RangNouvelleLigne - 1
        ' A record with IDLigne 0 is taken out of the arrays right away. Any other record is kept,
        ' with IDPN set to 0 and its state set to Change.
        If Reception.Lignes(ligneReceipt).IDLigne = 0 Then
            RetireLignesTableau(SheetView, ligneReceipt)
        Else
            Reception.Lignes(ligneReceipt).IDPN = 0
            EtatsLignes(ligneReceipt) = Etat.Change
        End If
        Changement = True
    End Sub

    ''' <summary>
    ''' Applies the same renumbering to packages. If package 2 of 4 is deleted, packages 3 and 4
    ''' become 2 and 3, both in the records and in the NUMBER column.
    ''' </summary>
    Private Sub SupprimerColis(ByVal ligne As Integer)
        Dim index As Integer = CInt(FPS_PACKAGES_Sheet1.Cells(ligne, FPS_COL_RECEIPT_PACKAGE_INDEX).Value)
        For i As Integer = 0 To FPS_PACKAGES_Sheet1.RowCount - 1
            If Reception.Colis(CInt(FPS_PACKAGES_Sheet1.Cells(i, FPS_COL_RECEIPT_PACKAGE_INDEX).Value)).Numero > Reception.Colis(index).Numero Then
                Reception.Colis(CInt(FPS_PACKAGES_Sheet1.Cells(i, FPS_COL_RECEIPT_PACKAGE_INDEX).Value)).Numero -= 1
                FPS_PACKAGES_Sheet1.Cells(i, FPS_COL_RECEIPT_PACKAGE_NUMBER).Value -= 1
                EtatsColis(CInt(FPS_PACKAGES_Sheet1.Cells(i, FPS_COL_RECEIPT_PACKAGE_INDEX).Value)) = Etat.Change
            End If
        Next

        ' An IDColis of 0 removes the package from the arrays. Otherwise the package is kept with
        ' Numero 0 and its state set to Change.
        If Reception.Colis(index).IDColis = 0 Then
            RetireColisTableau(index)
        Else
            Reception.Colis(index).Numero = 0
            EtatsColis(index) = Etat.Change
        End If
        Changement = True
    End Sub

    ''' <summary>
    ''' Multiplies length, width and height exactly as they are entered in the row. No unit
    ''' conversion is done here.
    ''' </summary>
    Private Sub CalculVolume(ByVal indexLigne As Integer)
        FPS_PACKAGES_Sheet1.Cells(indexLigne, FPS_COL_RECEIPT_PACKAGE_VOLUME).Value = _
                FPS_PACKAGES_Sheet1.Cells(indexLigne, FPS_COL_RECEIPT_PACKAGE_LENGTH).Value _
                * FPS_PACKAGES_Sheet1.Cells(indexLigne, FPS_COL_RECEIPT_PACKAGE_WIDTH).Value _
                * FPS_PACKAGES_Sheet1.Cells(indexLigne, FPS_COL_RECEIPT_PACKAGE_HEIGHT).Value
    End Sub

    ''' <summary>
    ''' Works out volumetric weight. Each dimension is first converted to centimetres, the resulting
    ''' cm³ value is divided by the weight unit's size in kilograms, and the result is divided by
    ''' 6000.
    ''' </summary>
    Private Sub CalculMasseVolumique(ByVal indexLigne As Integer)
        Dim volumeWeigthDivider As Decimal = 6000
        Dim divdim As Decimal
        ' divdim is the number of the row's units in one centimetre, such as 10 for mm or 1/2.54
        ' for inches. Dividing by divdim therefore gives centimetres. An unknown unit leaves
        ' divdim at 0.
        Select Case ComboUniteDimension.SearchValue(CInt(FPS_PACKAGES_Sheet1.Cells(indexLigne, FPS_COL_RECEIPT_PACKAGE_DIM_UNIT).Value))
            Case "mm"
                divdim = 10
            Case "cm"
                divdim = 1
            Case "dm"
                divdim = 0.1D
            Case "m"
                divdim = 0.01D
            Case "km"
                divdim = 0.00001D
            Case "in"
                divdim = 1 / 2.54D
            Case "ft"
                divdim = 1 / 30.48D
            Case "yd"
                divdim = 1 / 91.44D
            Case "mi"
                divdim = 1D / 160900D
        End Select

        ' divpoids is the weight unit expressed in kilograms. An unknown unit leaves it at 0.
        Dim divpoids As Decimal
        Select Case ComboUnitePoids.SearchValue(CInt(FPS_PACKAGES_Sheet1.Cells(indexLigne, FPS_COL_RECEIPT_PACKAGE_WEIGHT_UNIT).Value))
            Case "mg"
                divpoids = 0.000001D
            Case "g"
                divpoids = 0.001D
            Case "kg"
                divpoids = 1
            Case "oz"
                divpoids = 0.02834953D
            Case "lb"
                divpoids = 0.4535924D
        End Select

        Dim massevolumique As Decimal
        ' If the dimension unit is unknown or any dimension cell is blank, the volume becomes 0.
        If divdim <> 0 AndAlso FPS_PACKAGES_Sheet1.Cells(indexLigne, FPS_COL_RECEIPT_PACKAGE_LENGTH).Text <> "" AndAlso FPS_PACKAGES_Sheet1.Cells(indexLigne, FPS_COL_RECEIPT_PACKAGE_WIDTH).Text <> "" AndAlso FPS_PACKAGES_Sheet1.Cells(indexLigne, FPS_COL_RECEIPT_PACKAGE_HEIGHT).Text <> "" Then
            ' For example, 600 × 400 × 500 mm becomes 60 × 40 × 50 = 120000 cm³.
            massevolumique = (((FPS_PACKAGES_Sheet1.Cells(indexLigne, FPS_COL_RECEIPT_PACKAGE_LENGTH).Value / divdim) * FPS_PACKAGES_Sheet1.Cells(indexLigne, FPS_COL_RECEIPT_PACKAGE_WIDTH).Value / divdim) * FPS_PACKAGES_Sheet1.Cells(indexLigne, FPS_COL_RECEIPT_PACKAGE_HEIGHT).Value / divdim)
        Else
            massevolumique = 0
        End If

        Dim poidsreel As Decimal
        ' With kg, 120000 / 1 / 6000 gives 20. With lb, 120000 / 0.4535924 / 6000 gives about
        ' 44.09. If no usable weight unit is set, the result is 0.
        If divpoids <> 0 AndAlso FPS_PACKAGES_Sheet1.Cells(indexLigne, FPS_COL_RECEIPT_PACKAGE_WEIGHT_UNIT).Value <> Nothing Then
            poidsreel = massevolumique / divpoids
        Else
            poidsreel = 0
        End If
        FPS_PACKAGES_Sheet1.Cells(indexLigne, FPS_COL_RECEIPT_PACKAGE_VOLUMEWEIGHT).Value = poidsreel / volumeWeigthDivider
    End Sub

    ''' <summary>
    ''' A non-empty message attaches a note to the PN cell of the chosen sheet and row. An empty
    ''' message resets that cell to a general cell type and clears the note.
    ''' </summary>
    Private Sub SetUncknownManufacturer(ByVal idxSheet As Integer, ByVal idxGrid As Integer, ByVal message As String)
        If message <> "" Then
            FPS_RECEIPT.Sheets(idxSheet).Cells(idxGrid, FPS_COL_RECEIPT_PN).Note = message
        Else
            FPS_RECEIPT.Sheets(idxSheet).Cells(idxGrid, FPS_COL_RECEIPT_PN).CellType = New CellType.GeneralCellType
            FPS_RECEIPT.Sheets(idxSheet).Cells(idxGrid, FPS_COL_RECEIPT_PN).Note = ""
        End If
    End Sub

    ''' <summary>
    ''' A non-empty message puts a centred warning image in row header column 1, with a note made of
    ''' the localized compulsory-field text followed by the message. An empty message removes both.
    ''' </summary>
    Private Sub SetLineWarningSignal(ByVal idxSheet As Integer, ByVal idxGrid As Integer, ByVal message As String)
        If message <> "" Then
            Dim ctgenerale As New CellType.GeneralCellType
            ctgenerale.BackgroundImage = New Picture(images.GetObject("Warning"))
            ctgenerale.BackgroundImage.AlignHorz = FarPoint.Win.HorizontalAlignment.Center
            FPS_RECEIPT.Sheets(idxSheet).RowHeader.Cells(idxGrid, 1).CellType = ctgenerale
            FPS_RECEIPT.Sheets(idxSheet).RowHeader.Cells(idxGrid, 1).Note = ressource.GetString("Various_FieldCompulsory") & " : " & message
        Else
            FPS_RECEIPT.Sheets(idxSheet).RowHeader.Cells(idxGrid, 1).CellType = New CellType.GeneralCellType
            FPS_RECEIPT.Sheets(idxSheet).RowHeader.Cells(idxGrid, 1).Note = ""
        End If
    End Sub

End Class
