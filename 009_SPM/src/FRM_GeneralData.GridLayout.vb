Imports System.Data.SqlTypes
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports SPM.Constantes
Imports SPM.Basetextes
Imports SPM.SpreadDS
Imports SPM.Messages
Imports SPM_Core
Imports SPM_Core.EnumGeneralData
Imports SPM.CSpreadCommands

Partial Public Class FRM_GeneralData
    Inherits System.Windows.Forms.Form

#Region "MiseEnFormeSpread"

    ''' <summary>
    ''' Sets up the shared grid for the list picked in the tree. Each case fills its column
    ''' array and then calls InitSpread. Only the lists that check a right afterwards can become
    ''' editable. TREE_GENERAL_DATA must have a selected node when this runs.
    ''' </summary>
    Private Sub MiseEnFormeSpread()
        ' The node Tag is matched against these literal names. A Tag that matches no case
        ' leaves the grid exactly as the previous list set it up.
        Select Case TREE_GENERAL_DATA.SelectedNode.Tag
            ' Three entries of colsCurrency are filled: a hidden key, a locked label and a locked
            ' rate. Every property of every entry is assigned before InitSpread receives the
            ' array. The assignments inside an entry can therefore be reordered freely, but none
            ' of them may be moved below that call.
            Case "Node_Currency"
                ' Column 0 of every list holds the record's key. It is hidden, so its header
                ' is a plain literal and is not taken from the resource file.
                colsCurrency(0).HeaderText = "IDCURRENCY"
                ' Hiding the key keeps it in the column array, and so in each grid row, without
                ' showing it to the user. Every list in this method puts its record key in column
                ' 0 this way.
                colsCurrency(0).Visible = False
                ' FPS_COLWIDTH_ID is the width of every hidden column in this method. That
                ' includes the extra hidden columns of the certification-code, relation, location
                ' and misc-parameter lists, so changing the constant resizes all of them together.
                colsCurrency(0).Width = FPS_COLWIDTH_ID
                ' A fresh NumberCellType is created on each call. No cell type instance is shared
                ' between lists or between two selections of the same list, and the same holds for
                ' every New CellType in this method.
                colsCurrency(0).CellType = New NumberCellType
                ' Champs names the data field the grid column is bound to. It must match the
                ' field name in the source table, not the header.
                colsCurrency(0).Champs = "IDDEVISE"

                ' Visible captions come from ressource.GetString with one key per column. The key
                ' must match its resource entry exactly, and the lookup is repeated every time the
                ' node is chosen.
                colsCurrency(1).HeaderText = ressource.GetString("Header_Currency")
                colsCurrency(1).Visible = True
                colsCurrency(1).Width = FPS_COLWIDTH_CURRENCY
                colsCurrency(1).CellType = New TextCellType
                ' Most lists here bind their first visible column to LIBELLE. Certification codes,
                ' formats, sub-document types, traces, misc parameters and comments bind other
                ' fields instead.
                colsCurrency(1).Champs = "LIBELLE"
                ' A locked column refuses input even in Normal mode, so this label stays read-only
                ' whatever rights the user holds.
                colsCurrency(1).Locked = True

                ' The third column shows the rate under the Header_SecurityRate caption. Its width
                ' constant, FPS_COLWIDTH_PERCENT, is used by no other column in this method.
                colsCurrency(2).HeaderText = ressource.GetString("Header_SecurityRate")
                colsCurrency(2).Visible = True
                colsCurrency(2).Width = FPS_COLWIDTH_PERCENT
                ' PercentCellType shows a fraction as a percentage, so a stored 0.05 appears
                ' as 5%.
                colsCurrency(2).CellType = New PercentCellType
                colsCurrency(2).Champs = "TAUXSECU"
                ' Because the rate is locked, no combination of rights lets it be edited directly
                ' in this grid.
                colsCurrency(2).Locked = True
                ' InitSpread is given ExtendedSelect, a mode in which FarPoint allows
                ' selection but no cell editing. This is the state for users without the
                ' matching right.
                InitSpread(FPS_GENERAL_DATA, colsCurrency, 0, OperationMode.ExtendedSelect, 18, True)

                ' This must come after InitSpread so that the mode set here is the last one
                ' applied to the sheet. There is no Exit For, so every row named
                ' Right_Currency is checked. One row with MODIFIER true is enough, and a later
                ' false row never switches the sheet back.
                For idx As Integer = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
                    ' The right is found by its LIBELLE alone, whatever category it belongs
                    ' to. The certification list below also filters on category.
                    Select Case DroitsUtilisateur.Tables("DROITS").Rows(idx).Item("LIBELLE")
                        ' Worked example with DROITS rows (Right_VAT, True), (Right_Currency,
                        ' False), (Right_Currency, True). Row 0 matches no case. Row 1 matches,
                        ' but CBool gives False, so nothing changes. Row 2 sets Normal. With no
                        ' Right_Currency row, or with an empty table (the loop runs from 0 to -1
                        ' and never enters), the sheet keeps what InitSpread set.
                        Case "Right_Currency"
                            ' MODIFIER goes through CBool, so it must hold a value convertible
                            ' to Boolean; a DBNull here makes CBool throw.
                            If CBool(DroitsUtilisateur.Tables("DROITS").Rows(idx).Item("MODIFIER")) = True Then
                                ' Normal is the only operation mode in which unlocked cells
                                ' accept input. Every currency column is locked, so here the
                                ' change affects selection rather than typing.
                                FPS_GENERAL_DATA_Sheet1.OperationMode = OperationMode.Normal
                                ' Row unit with MultiRange keeps the whole-row, multi-range
                                ' selection that ExtendedSelect gave, now in an editable mode.
                                FPS_GENERAL_DATA_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
                                ' These three assignments appear word for word in eight rights
                                ' loops: currency, reliability, certification codes, alternate
                                ' types, units, countries and both inspection lists. Changing what
                                ' a granted right does means editing every copy. SelectionUnit and
                                ' SelectionPolicy are assigned nowhere else in this method.
                                FPS_GENERAL_DATA_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
                            End If
                    End Select
                Next

            ' This list has no rights check, so it stays in ExtendedSelect for every user.
            Case "Node_DelayPayment"
                ' Delay payments have a hidden key bound to IDDELAISPAIEMENT and one locked label.
                ' Champs is assigned before CellType here, the reverse of the currency list;
                ' either order works because InitSpread runs only after both are set.
                colsDelayPayment(0).HeaderText = "IDDELAY"
                colsDelayPayment(0).Visible = False
                colsDelayPayment(0).Width = FPS_COLWIDTH_ID
                colsDelayPayment(0).Champs = "IDDELAISPAIEMENT"
                colsDelayPayment(0).CellType = New NumberCellType

                ' The caption key Header_DelayPayment and the width constant
                ' FPS_COLWIDTH_DELAYPAYMENT belong to this list alone.
                colsDelayPayment(1).HeaderText = ressource.GetString("Header_DelayPayment")
                colsDelayPayment(1).Visible = True
                colsDelayPayment(1).Width = FPS_COLWIDTH_DELAYPAYMENT
                colsDelayPayment(1).Champs = "LIBELLE"
                colsDelayPayment(1).CellType = New TextCellType
                colsDelayPayment(1).Locked = True
                ' Every InitSpread call in this method passes the same grid, 0, ExtendedSelect, 18
                ' and True; only the column array differs. A change to any of those shared
                ' arguments has to be repeated in every case.
                InitSpread(FPS_GENERAL_DATA, colsDelayPayment, 0, OperationMode.ExtendedSelect, 18, True)

            ' Payment modes have the same two-column shape as delay payments, bound to
            ' IDMODEPAIEMENT and LIBELLE. No rights loop follows, so the sheet keeps the mode
            ' InitSpread sets.
            Case "Node_ModePayment"
                colsModePayment(0).HeaderText = "IDMODE"
                colsModePayment(0).Visible = False
                colsModePayment(0).Width = FPS_COLWIDTH_ID
                colsModePayment(0).Champs = "IDMODEPAIEMENT"
                colsModePayment(0).CellType = New NumberCellType

                colsModePayment(1).HeaderText = ressource.GetString("Header_ModePayment")
                colsModePayment(1).Visible = True
                colsModePayment(1).Width = FPS_COLWIDTH_MODEPAYMENT
                colsModePayment(1).Champs = "LIBELLE"
                colsModePayment(1).CellType = New TextCellType
                colsModePayment(1).Locked = True
                InitSpread(FPS_GENERAL_DATA, colsModePayment, 0, OperationMode.ExtendedSelect, 18, True)

            ' The VAT list binds its key to IDTVA under the literal header IDVAT. Only column 1,
            ' captioned by Header_VAT, is shown.
            Case "Node_VAT"
                colsVAT(0).HeaderText = "IDVAT"
                colsVAT(0).Visible = False
                colsVAT(0).Width = FPS_COLWIDTH_ID
                colsVAT(0).Champs = "IDTVA"
                colsVAT(0).CellType = New NumberCellType

                colsVAT(1).HeaderText = ressource.GetString("Header_VAT")
                colsVAT(1).Visible = True
                colsVAT(1).Width = FPS_COLWIDTH_VAT
                colsVAT(1).Champs = "LIBELLE"
                colsVAT(1).CellType = New TextCellType
                colsVAT(1).Locked = True
                InitSpread(FPS_GENERAL_DATA, colsVAT, 0, OperationMode.ExtendedSelect, 18, True)

            ' The description list uses IDDESCRIPTION both as the hidden header and as the bound
            ' field. Its caption key Header_Description is reused for the first visible column of
            ' the Incoterms list.
            Case "Node_Description"
                colsDescription(0).HeaderText = "IDDESCRIPTION"
                colsDescription(0).Visible = False
                colsDescription(0).Width = FPS_COLWIDTH_ID
                colsDescription(0).Champs = "IDDESCRIPTION"
                colsDescription(0).CellType = New NumberCellType

                colsDescription(1).HeaderText = ressource.GetString("Header_Description")
                colsDescription(1).Visible = True
                colsDescription(1).Width = FPS_COLWIDTH_DESCRIPTION
                colsDescription(1).Champs = "LIBELLE"
                colsDescription(1).CellType = New TextCellType
                colsDescription(1).Locked = True
                InitSpread(FPS_GENERAL_DATA, colsDescription, 0, OperationMode.ExtendedSelect, 18, True)

            ' The hidden header IDFAMILY and the bound field IDFAMILLE are spelled differently.
            ' Each pair is kept exactly as written in its own list.
            Case "Node_Family"
                colsFamily(0).HeaderText = "IDFAMILY"
                colsFamily(0).Visible = False
                colsFamily(0).Width = FPS_COLWIDTH_ID
                colsFamily(0).Champs = "IDFAMILLE"
                colsFamily(0).CellType = New NumberCellType

                colsFamily(1).HeaderText = ressource.GetString("Header_Family")
                colsFamily(1).Visible = True
                colsFamily(1).Width = FPS_COLWIDTH_FAMILY
                colsFamily(1).Champs = "LIBELLE"
                colsFamily(1).CellType = New TextCellType
                colsFamily(1).Locked = True
                InitSpread(FPS_GENERAL_DATA, colsFamily, 0, OperationMode.ExtendedSelect, 18, True)

            ' The caption key here is Header_Maintenance, while the width constant is
            ' FPS_COLWIDTH_MAINTENANCEACTION. Resource keys and constant names follow no single
            ' pattern, so each has to be copied as written.
            Case "Node_MaintenanceAction"
                colsMaintenanceAction(0).HeaderText = "IDACTION"
                colsMaintenanceAction(0).Visible = False
                colsMaintenanceAction(0).Width = FPS_COLWIDTH_ID
                colsMaintenanceAction(0).Champs = "IDTYPEACTIONMAINT"
                colsMaintenanceAction(0).CellType = New NumberCellType

                colsMaintenanceAction(1).HeaderText = ressource.GetString("Header_Maintenance")
                colsMaintenanceAction(1).Visible = True
                colsMaintenanceAction(1).Width = FPS_COLWIDTH_MAINTENANCEACTION
                colsMaintenanceAction(1).Champs = "LIBELLE"
                colsMaintenanceAction(1).CellType = New TextCellType
                colsMaintenanceAction(1).Locked = True
                InitSpread(FPS_GENERAL_DATA, colsMaintenanceAction, 0, OperationMode.ExtendedSelect, 18, True)

            ' Reliability has three columns. The third is a PREVENTION checkbox, one of the
            ' unlocked columns that the Right_Reliability loop below can open up. The
            ' certification-code list binds PREVENTION as well.
            Case "Node_Reliability"
                colsReliability(0).HeaderText = "IDRELIABILITY"
                colsReliability(0).Visible = False
                colsReliability(0).Width = FPS_COLWIDTH_ID
                colsReliability(0).Champs = "IDCREDIBILITE"
                colsReliability(0).CellType = New NumberCellType

                colsReliability(1).HeaderText = ressource.GetString("Header_Reliability")
                colsReliability(1).Visible = True
                colsReliability(1).Width = FPS_COLWIDTH_RELIABILITY
                colsReliability(1).Champs = "LIBELLE"
                colsReliability(1).CellType = New TextCellType
                colsReliability(1).Locked = True

                ' The PREVENTION checkbox is unlocked. It only responds to the user once
                ' Right_Reliability has switched the sheet to Normal below.
                colsReliability(2).HeaderText = ressource.GetString("Header_Prevention")
                colsReliability(2).Visible = True
                colsReliability(2).Width = FPS_COLWIDTH_DEFAULT
                colsReliability(2).Champs = "PREVENTION"
                ' CheckBoxCellType shows the bound value as a tick box. Like the other cell types
                ' here, it is created anew on every selection.
                colsReliability(2).CellType = New CheckBoxCellType
                ' Center alignment is set on every checkbox column in this method. Text columns
                ' leave HAlign unset, except for the two value columns of the unit list.
                colsReliability(2).HAlign = CellHorizontalAlignment.Center
                colsReliability(2).Locked = False
                InitSpread(FPS_GENERAL_DATA, colsReliability, 0, OperationMode.ExtendedSelect, 18, True)

                ' Same rights pattern as for currencies, keyed on Right_Reliability.
                For idx As Integer = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
                    Select Case DroitsUtilisateur.Tables("DROITS").Rows(idx).Item("LIBELLE")
                        ' CBool accepts a Boolean or a number for MODIFIER. A value of 1 or -1
                        ' gives True and sets Normal; 0 gives False and leaves the sheet in
                        ' ExtendedSelect.
                        Case "Right_Reliability"
                            If CBool(DroitsUtilisateur.Tables("DROITS").Rows(idx).Item("MODIFIER")) = True Then
                                FPS_GENERAL_DATA_Sheet1.OperationMode = OperationMode.Normal
                                FPS_GENERAL_DATA_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
                                FPS_GENERAL_DATA_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
                            End If
                    End Select
                Next

            ' Certification types bind their key to IDCERTIFFOURCAT, the same field name the
            ' certification-code list keeps in its hidden column 2. No rights loop follows, so
            ' this list stays in ExtendedSelect.
            Case "Node_CertifType"
                colsCertifType(0).HeaderText = "IDCERTIF"
                colsCertifType(0).Visible = False
                colsCertifType(0).Width = FPS_COLWIDTH_ID
                colsCertifType(0).Champs = "IDCERTIFFOURCAT"
                colsCertifType(0).CellType = New NumberCellType

                colsCertifType(1).HeaderText = ressource.GetString("Header_CertifType")
                colsCertifType(1).Visible = True
                colsCertifType(1).Width = FPS_COLWIDTH_CERTIFTYPE
                colsCertifType(1).Champs = "LIBELLE"
                colsCertifType(1).CellType = New TextCellType
                colsCertifType(1).Locked = True
                InitSpread(FPS_GENERAL_DATA, colsCertifType, 0, OperationMode.ExtendedSelect, 18, True)

            ' Certification codes show both the code and its category. The category is kept
            ' twice: its key in a hidden column and its label in a visible one.
            Case "Node_CertifCode"
                ' The key field here is IDCERTIFFOURCODE. The hidden header IDCERTIF is the same
                ' literal used by the certification-type and certification lists, so only the
                ' bound fields tell those three apart.
                colsCertifCodes(0).HeaderText = "IDCERTIF"
                colsCertifCodes(0).Visible = False
                colsCertifCodes(0).Width = FPS_COLWIDTH_ID
                colsCertifCodes(0).Champs = "IDCERTIFFOURCODE"
                colsCertifCodes(0).CellType = New NumberCellType

                colsCertifCodes(1).HeaderText = ressource.GetString("Header_CertifCode")
                colsCertifCodes(1).Visible = True
                colsCertifCodes(1).Width = FPS_COLWIDTH_CERTIFCODE
                ' The visible code is bound to CERTIFFOURCODE, not LIBELLE.
                colsCertifCodes(1).Champs = "CERTIFFOURCODE"
                colsCertifCodes(1).CellType = New TextCellType
                colsCertifCodes(1).Locked = True

                ' The hidden category key sits beside the visible category label in column 3,
                ' so each row carries the key as well as the text.
                colsCertifCodes(2).HeaderText = "IDCATEGORIE"
                colsCertifCodes(2).Visible = False
                colsCertifCodes(2).Width = FPS_COLWIDTH_ID
                ' This column is bound to IDCERTIFFOURCAT, matching the key field of the
                ' certification-type list.
                colsCertifCodes(2).Champs = "IDCERTIFFOURCAT"
                colsCertifCodes(2).CellType = New NumberCellType

                ' The category label reuses the caption Header_CertifType and the width
                ' FPS_COLWIDTH_CERTIFTYPE from the certification-type list.
                colsCertifCodes(3).HeaderText = ressource.GetString("Header_CertifType")
                colsCertifCodes(3).Visible = True
                colsCertifCodes(3).Width = FPS_COLWIDTH_CERTIFTYPE
                ' The category text comes from CERTIFFOURCAT, a separate field from the hidden key
                ' IDCERTIFFOURCAT in column 2.
                colsCertifCodes(3).Champs = "CERTIFFOURCAT"
                colsCertifCodes(3).CellType = New TextCellType
                colsCertifCodes(3).Locked = True

                ' This list's PREVENTION checkbox uses the same header as the reliability
                ' list. It is editable only when Right_Certification grants Normal mode.
                colsCertifCodes(4).HeaderText = ressource.GetString("Header_Prevention")
                colsCertifCodes(4).Visible = True
                colsCertifCodes(4).Width = FPS_COLWIDTH_DEFAULT
                colsCertifCodes(4).Champs = "PREVENTION"
                colsCertifCodes(4).CellType = New CheckBoxCellType
                colsCertifCodes(4).HAlign = CellHorizontalAlignment.Center
                ' Locked = False on the PREVENTION entry is what sets it apart from the other four
                ' columns of this list.
                colsCertifCodes(4).Locked = False
                InitSpread(FPS_GENERAL_DATA, colsCertifCodes, 0, OperationMode.ExtendedSelect, 18, True)

                ' This stays 0 if no category is labelled Category_GeneralData. The loop
                ' further down then only accepts rights whose IDCATEGORIE is 0.
                Dim IDCATEGORIE As Integer
                ' This finds the key of the general-data category. Exit For means the first
                ' matching row wins if the label appears more than once.
                For idx As Integer = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
                    ' This is a plain = comparison on the object value, so it follows the file's
                    ' Option Compare setting, unlike the StrComp text comparison used for the
                    ' right itself. Example: CATEGORIES rows (Category_Admin, 2),
                    ' (Category_GeneralData, 5), (Category_GeneralData, 9) give IDCATEGORIE = 5.
                    If DroitsUtilisateur.Tables("CATEGORIES").Rows(idx).Item("LIBELLE") = "Category_GeneralData" Then
                        ' The category key is read from IDDROITACCES, not from a column named
                        ' IDCATEGORIE. CInt throws if that cell holds DBNull.
                        IDCATEGORIE = CInt(DroitsUtilisateur.Tables("CATEGORIES").Rows(idx).Item("IDDROITACCES"))
                        Exit For
                    End If
                Next
                ' Unlike the other lists, this right only counts inside the general-data
                ' category. A Right_Certification row in any other category is ignored.
                For idx As Integer = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
                    ' Continuing the example with IDCATEGORIE = 5: a DROITS row (5,
                    ' RIGHT_CERTIFICATION, True) reaches StrComp, gets 0 and sets Normal. A row
                    ' (2, Right_Certification, True) fails this Select Case and is ignored.
                    Select Case DroitsUtilisateur.Tables("DROITS").Rows(idx).Item("IDCATEGORIE")
                        ' A Case in Visual Basic may test a run-time variable. The category key
                        ' found above is compared here against each DROITS row's IDCATEGORIE.
                        Case IDCATEGORIE
                            ' StrComp with CompareMethod.Text is case-insensitive, so
                            ' "right_certification" also matches. The plain Select Case
                            ' matches used for the other lists follow the file's Option
                            ' Compare setting instead.
                            Select Case StrComp(DroitsUtilisateur.Tables("DROITS").Rows(idx).Item("LIBELLE"), "Right_Certification", CompareMethod.Text)
                                ' StrComp returns -1, 0 or 1. Only 0, an equal match, reaches the
                                ' MODIFIER test.
                                Case 0
                                    If CBool(DroitsUtilisateur.Tables("DROITS").Rows(idx).Item("MODIFIER")) = True Then
                                        FPS_GENERAL_DATA_Sheet1.OperationMode = OperationMode.Normal
                                        FPS_GENERAL_DATA_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
                                        FPS_GENERAL_DATA_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
                                    End If
                            End Select
                    End Select
                Next
                ' The form is widened to fit the five columns of this list. No other case in
                ' this method sets Width, so the form keeps 735 after another list is chosen.
                Me.Width = 735

            ' Alternate types carry two unlocked flags, BLOQUANT and INCONNU. They take input
            ' only after Right_TypeAlternate grants Normal mode.
            Case "Node_TypeAlternate"
                ' Alternate types have a hidden key IDTYPEINTERCHANGE and a locked label, followed
                ' by the BLOQUANT and INCONNU checkboxes.
                colsTypeAlternate(0).HeaderText = "IDTYPE"
                colsTypeAlternate(0).Visible = False
                colsTypeAlternate(0).Width = FPS_COLWIDTH_ID
                colsTypeAlternate(0).Champs = "IDTYPEINTERCHANGE"
                colsTypeAlternate(0).CellType = New NumberCellType

                ' The caption key Header_PN2Alternate and the width FPS_COLWIDTH_TYPEALTERNATE are
                ' reused by the first visible column of the relation list.
                colsTypeAlternate(1).HeaderText = ressource.GetString("Header_PN2Alternate")
                colsTypeAlternate(1).Visible = True
                colsTypeAlternate(1).Width = FPS_COLWIDTH_TYPEALTERNATE
                colsTypeAlternate(1).Champs = "LIBELLE"
                colsTypeAlternate(1).CellType = New TextCellType
                colsTypeAlternate(1).Locked = True

                ' The BLOQUANT field is shown under the Header_NotInterchangeable caption.
                colsTypeAlternate(2).HeaderText = ressource.GetString("Header_NotInterchangeable")
                colsTypeAlternate(2).Visible = True
                ' These two widths are fixed pixel values rather than FPS_COLWIDTH constants,
                ' so changes to the constants do not affect them.
                colsTypeAlternate(2).Width = 110
                ' BLOQUANT and INCONNU are independent checkboxes; nothing in this method ties the
                ' value of one to the other.
                colsTypeAlternate(2).Champs = "BLOQUANT"
                colsTypeAlternate(2).CellType = New CheckBoxCellType
                colsTypeAlternate(2).HAlign = CellHorizontalAlignment.Center
                colsTypeAlternate(2).Locked = False

                colsTypeAlternate(3).HeaderText = ressource.GetString("Header_Unknown")
                colsTypeAlternate(3).Visible = True
                ' INCONNU gets 100 against 110 for BLOQUANT. Every other checkbox column in this
                ' method uses FPS_COLWIDTH_DEFAULT.
                colsTypeAlternate(3).Width = 100
                colsTypeAlternate(3).Champs = "INCONNU"
                colsTypeAlternate(3).CellType = New CheckBoxCellType
                colsTypeAlternate(3).HAlign = CellHorizontalAlignment.Center
                colsTypeAlternate(3).Locked = False
                InitSpread(FPS_GENERAL_DATA, colsTypeAlternate, 0, OperationMode.ExtendedSelect, 18, True)

                ' Same rights pattern, keyed on Right_TypeAlternate.
                For idx As Integer = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
                    Select Case DroitsUtilisateur.Tables("DROITS").Rows(idx).Item("LIBELLE")
                        ' Right_TypeAlternate is matched by its label alone. Every right except
                        ' Right_Certification is matched this way.
                        Case "Right_TypeAlternate"
                            If CBool(DroitsUtilisateur.Tables("DROITS").Rows(idx).Item("MODIFIER")) = True Then
                                FPS_GENERAL_DATA_Sheet1.OperationMode = OperationMode.Normal
                                FPS_GENERAL_DATA_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
                                FPS_GENERAL_DATA_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
                            End If
                    End Select
                Next

            ' Each relation row carries four hidden keys: the relation, its reciprocal, and
            ' the two alternate types it links. Only the two labels are shown.
            Case "Node_RelationTypeAlternate"
                ' Relations have six columns: four hidden keys and two locked labels. No rights
                ' loop follows, so the sheet stays in the mode InitSpread sets.
                colsRelationTypeAlternate(0).HeaderText = "IDRELATION"
                colsRelationTypeAlternate(0).Visible = False
                colsRelationTypeAlternate(0).Width = FPS_COLWIDTH_ID
                colsRelationTypeAlternate(0).Champs = "IDRELATION"
                colsRelationTypeAlternate(0).CellType = New NumberCellType

                ' IDRECIPROCITE is bound under a header with the same spelling. Like the other
                ' three keys, it uses FPS_COLWIDTH_ID.
                colsRelationTypeAlternate(1).HeaderText = "IDRECIPROCITE"
                colsRelationTypeAlternate(1).Visible = False
                colsRelationTypeAlternate(1).Width = FPS_COLWIDTH_ID
                colsRelationTypeAlternate(1).Champs = "IDRECIPROCITE"
                colsRelationTypeAlternate(1).CellType = New NumberCellType

                colsRelationTypeAlternate(2).HeaderText = "IDTYPEA"
                colsRelationTypeAlternate(2).Visible = False
                colsRelationTypeAlternate(2).Width = FPS_COLWIDTH_ID
                ' The two linked types are bound to IDTYPE1 and IDTYPE2. Their hidden headers are
                ' IDTYPEA and IDTYPEB.
                colsRelationTypeAlternate(2).Champs = "IDTYPE1"
                colsRelationTypeAlternate(2).CellType = New NumberCellType

                colsRelationTypeAlternate(3).HeaderText = "IDTYPEB"
                colsRelationTypeAlternate(3).Visible = False
                colsRelationTypeAlternate(3).Width = FPS_COLWIDTH_ID
                colsRelationTypeAlternate(3).Champs = "IDTYPE2"
                colsRelationTypeAlternate(3).CellType = New NumberCellType

                colsRelationTypeAlternate(4).HeaderText = ressource.GetString("Header_PN2Alternate")
                colsRelationTypeAlternate(4).Visible = True
                colsRelationTypeAlternate(4).Width = FPS_COLWIDTH_TYPEALTERNATE
                colsRelationTypeAlternate(4).Champs = "LIBELLE"
                colsRelationTypeAlternate(4).CellType = New TextCellType
                colsRelationTypeAlternate(4).Locked = True

                ' The reciprocal label LIBELLERECIPROCITE sits under Header_Alternate2PN with the
                ' same width as column 4, so the two labels show side by side at equal width.
                colsRelationTypeAlternate(5).HeaderText = ressource.GetString("Header_Alternate2PN")
                colsRelationTypeAlternate(5).Visible = True
                colsRelationTypeAlternate(5).Width = FPS_COLWIDTH_TYPEALTERNATE
                colsRelationTypeAlternate(5).Champs = "LIBELLERECIPROCITE"
                colsRelationTypeAlternate(5).CellType = New TextCellType
                colsRelationTypeAlternate(5).Locked = True
                InitSpread(FPS_GENERAL_DATA, colsRelationTypeAlternate, 0, OperationMode.ExtendedSelect, 18, True)

            ' Condition codes show a second text column bound to ILS_PARTSBASE. Both visible
            ' columns share the width FPS_COLWIDTH_CD.
            Case "Node_Cond"
                ' Condition codes write into colsCond, which the location list also fills. Setting
                ' Visible = True on column 2 here is what shows that column again after a location
                ' setup has hidden it.
                colsCond(0).HeaderText = "IDCOND"
                colsCond(0).Visible = False
                colsCond(0).Width = FPS_COLWIDTH_ID
                colsCond(0).Champs = "IDCOND"
                colsCond(0).CellType = New NumberCellType

                colsCond(1).HeaderText = ressource.GetString("Header_Cond")
                colsCond(1).Visible = True
                colsCond(1).Width = FPS_COLWIDTH_CD
                colsCond(1).Champs = "LIBELLE"
                colsCond(1).CellType = New TextCellType
                colsCond(1).Locked = True
                ' This resource key is in upper case, unlike the mixed-case Header_ keys
                ' elsewhere, and is used exactly as written.
                colsCond(2).HeaderText = ressource.GetString("HEADER_ILS_PARTSBASE")
                colsCond(2).Visible = True
                colsCond(2).Width = FPS_COLWIDTH_CD
                colsCond(2).Champs = "ILS_PARTSBASE"
                colsCond(2).CellType = New TextCellType
                colsCond(2).Locked = True
                InitSpread(FPS_GENERAL_DATA, colsCond, 0, OperationMode.ExtendedSelect, 18, True)

            ' The unit list has five columns: hidden IDUOM, a locked label, the DEFAUT checkbox,
            ' and the two locked value columns COEF and UNITEMESURE.
            Case "Node_UOM"
                colsUOM(0).HeaderText = "IDUOM"
                colsUOM(0).Visible = False
                colsUOM(0).Width = FPS_COLWIDTH_ID
                colsUOM(0).Champs = "IDUOM"
                colsUOM(0).CellType = New NumberCellType

                colsUOM(1).HeaderText = ressource.GetString("Header_UOM")
                colsUOM(1).Visible = True
                colsUOM(1).Width = FPS_COLWIDTH_UOM
                colsUOM(1).Champs = "LIBELLE"
                colsUOM(1).CellType = New TextCellType
                colsUOM(1).Locked = True

                ' Header_Default is also the caption of column 3 in the sub-document type list.
                ' There it sits over a locked text column bound to FORMAT.
                colsUOM(2).HeaderText = ressource.GetString("Header_Default")
                colsUOM(2).Visible = True
                colsUOM(2).Width = FPS_COLWIDTH_DEFAULT
                colsUOM(2).Champs = "DEFAUT"
                colsUOM(2).CellType = New CheckBoxCellType
                colsUOM(2).HAlign = CellHorizontalAlignment.Center
                colsUOM(2).Locked = False

                ' Columns are filled here in the order 4 then 3. On screen the order follows
                ' the array index, so COEF (column 3) still appears before UNITEMESURE (column
                ' 4).
                colsUOM(4).HeaderText = ressource.GetString("Header_REFUNIT")
                colsUOM(4).Visible = True
                ' FPS_COLWIDTH_DIMUNIT is shared by columns 3 and 4 of this list and used nowhere
                ' else in this method.
                colsUOM(4).Width = FPS_COLWIDTH_DIMUNIT
                colsUOM(4).Champs = "UNITEMESURE"
                colsUOM(4).CellType = New TextCellType
                ' Left alignment is set explicitly here, while column 3 is set to Right, so the
                ' two neighbouring value columns align differently.
                colsUOM(4).HAlign = CellHorizontalAlignment.Left
                colsUOM(4).Locked = True

                colsUOM(3).HeaderText = ressource.GetString("Header_REFVALUE")
                colsUOM(3).Visible = True
                colsUOM(3).Width = FPS_COLWIDTH_DIMUNIT
                ' COEF is bound through a TextCellType, so the grid applies no number formatting
                ' to it.
                colsUOM(3).Champs = "COEF"
                ' COEF uses a text cell rather than a number cell. It is right-aligned so that
                ' values line up like numbers.
                colsUOM(3).CellType = New TextCellType
                colsUOM(3).HAlign = CellHorizontalAlignment.Right
                ' Both value columns are locked, so granting Right_UOM does not open them to
                ' typing.
                colsUOM(3).Locked = True
                InitSpread(FPS_GENERAL_DATA, colsUOM, 0, OperationMode.ExtendedSelect, 18, True)

                ' Same rights pattern, keyed on Right_UOM. The DEFAUT checkbox is the only
                ' unlocked column in this list.
                For idx As Integer = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
                    Select Case DroitsUtilisateur.Tables("DROITS").Rows(idx).Item("LIBELLE")
                        ' Example: a single DROITS row (Right_UOM, True) switches the sheet to
                        ' Normal. A single row (Right_UOM, False) leaves it in ExtendedSelect.
                        Case "Right_UOM"
                            If CBool(DroitsUtilisateur.Tables("DROITS").Rows(idx).Item("MODIFIER")) = True Then
                                FPS_GENERAL_DATA_Sheet1.OperationMode = OperationMode.Normal
                                FPS_GENERAL_DATA_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
                                FPS_GENERAL_DATA_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
                            End If
                    End Select
                Next

            ' Locations reuse the colsCond array and reassign all three columns, the third one
            ' hidden. The two lists share that array, so whichever was chosen last determines
            ' its settings.
            Case "Node_Location"
                ' Locations reuse colsCond and overwrite all three entries, including column 0's
                ' key field, now IDLOCALISATION. No setting from an earlier condition-code setup
                ' survives.
                colsCond(0).HeaderText = "IDLOCA"
                colsCond(0).Visible = False
                colsCond(0).Width = FPS_COLWIDTH_ID
                colsCond(0).Champs = "IDLOCALISATION"
                colsCond(0).CellType = New NumberCellType

                colsCond(1).HeaderText = ressource.GetString("Header_Location")
                colsCond(1).Visible = True
                ' Locations have their own width constant, FPS_COLWIDTH_LOCATION, in place of the
                ' FPS_COLWIDTH_CD that condition codes set.
                colsCond(1).Width = FPS_COLWIDTH_LOCATION
                colsCond(1).Champs = "LIBELLE"
                colsCond(1).CellType = New TextCellType
                colsCond(1).Locked = True
                ' Column 2 is bound to LIBELLE, like column 1, but hidden with the key width. The
                ' location grid therefore holds the same field in two columns.
                colsCond(2).HeaderText = "LIBELLE"
                colsCond(2).Visible = False
                colsCond(2).Width = FPS_COLWIDTH_ID
                colsCond(2).Champs = "LIBELLE"
                colsCond(2).CellType = New TextCellType
                colsCond(2).Locked = True
                InitSpread(FPS_GENERAL_DATA, colsCond, 0, OperationMode.ExtendedSelect, 18, True)

            ' The VISIBLE checkbox is the only unlocked column here. It becomes editable
            ' through Right_Country below.
            Case "Node_Country"
                ' Countries have a hidden IDPAYS key, a locked label and the VISIBLE checkbox.
                colsCountries(0).HeaderText = "IDCOUNTRY"
                colsCountries(0).Visible = False
                colsCountries(0).Width = FPS_COLWIDTH_ID
                colsCountries(0).Champs = "IDPAYS"
                colsCountries(0).CellType = New NumberCellType

                colsCountries(1).HeaderText = ressource.GetString("Header_Country")
                colsCountries(1).Visible = True
                colsCountries(1).Width = FPS_COLWIDTH_COUNTRY
                colsCountries(1).Champs = "LIBELLE"
                colsCountries(1).CellType = New TextCellType
                colsCountries(1).Locked = True

                colsCountries(2).HeaderText = ressource.GetString("Header_Visible")
                colsCountries(2).Visible = True
                colsCountries(2).Width = FPS_COLWIDTH_DEFAULT
                ' VISIBLE is a data field name here. It is unrelated to the Visible property set
                ' on the same entry, which decides whether the grid shows the column.
                colsCountries(2).Champs = "VISIBLE"
                colsCountries(2).CellType = New CheckBoxCellType
                colsCountries(2).HAlign = CellHorizontalAlignment.Center
                colsCountries(2).Locked = False
                InitSpread(FPS_GENERAL_DATA, colsCountries, 0, OperationMode.ExtendedSelect, 18, True)

                ' Same rights pattern, keyed on Right_Country.
                For idx As Integer = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
                    Select Case DroitsUtilisateur.Tables("DROITS").Rows(idx).Item("LIBELLE")
                        Case "Right_Country"
                            If CBool(DroitsUtilisateur.Tables("DROITS").Rows(idx).Item("MODIFIER")) = True Then
                                FPS_GENERAL_DATA_Sheet1.OperationMode = OperationMode.Normal
                                FPS_GENERAL_DATA_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
                                FPS_GENERAL_DATA_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
                            End If
                    End Select
                Next

            ' Formats show the document type as text, not as a key. No rights check follows,
            ' so the list stays read-only for everyone.
            Case "Node_Format"
                ' Formats bind column 1 to FORMAT rather than LIBELLE and add TYPEDOC as a second
                ' locked text column.
                colsFormat(0).HeaderText = "IDFORMAT"
                colsFormat(0).Visible = False
                colsFormat(0).Width = FPS_COLWIDTH_ID
                colsFormat(0).Champs = "IDFORMAT"
                colsFormat(0).CellType = New NumberCellType

                colsFormat(1).HeaderText = ressource.GetString("Header_Format")
                colsFormat(1).Visible = True
                colsFormat(1).Width = FPS_COLWIDTH_FORMAT
                colsFormat(1).Champs = "FORMAT"
                colsFormat(1).CellType = New TextCellType
                colsFormat(1).Locked = True

                ' Header_DocType and FPS_COLWIDTH_DOCTYPE also label column 2 of the sub-document
                ' type list.
                colsFormat(2).HeaderText = ressource.GetString("Header_DocType")
                colsFormat(2).Visible = True
                colsFormat(2).Width = FPS_COLWIDTH_DOCTYPE
                colsFormat(2).Champs = "TYPEDOC"
                colsFormat(2).CellType = New TextCellType
                colsFormat(2).Locked = True
                InitSpread(FPS_GENERAL_DATA, colsFormat, 0, OperationMode.ExtendedSelect, 18, True)

            ' Sub-document types have three locked text columns after the hidden key: SOUSTYPEDOC,
            ' TYPEDOC and FORMAT. No rights loop follows.
            Case "Node_SubDocType"
                colsSubDocType(0).HeaderText = "IDSOUSTYPEDOC"
                colsSubDocType(0).Visible = False
                colsSubDocType(0).Width = FPS_COLWIDTH_ID
                colsSubDocType(0).Champs = "IDSOUSTYPEDOC"
                colsSubDocType(0).CellType = New NumberCellType

                colsSubDocType(1).HeaderText = ressource.GetString("Header_SubDocType")
                colsSubDocType(1).Visible = True
                colsSubDocType(1).Width = FPS_COLWIDTH_SUBDOCTYPE
                colsSubDocType(1).Champs = "SOUSTYPEDOC"
                colsSubDocType(1).CellType = New TextCellType
                colsSubDocType(1).Locked = True

                colsSubDocType(2).HeaderText = ressource.GetString("Header_DocType")
                colsSubDocType(2).Visible = True
                colsSubDocType(2).Width = FPS_COLWIDTH_DOCTYPE
                colsSubDocType(2).Champs = "TYPEDOC"
                colsSubDocType(2).CellType = New TextCellType
                colsSubDocType(2).Locked = True

                ' This column is captioned with Header_Default but is a locked text column bound
                ' to FORMAT. In the unit list the same caption labels a checkbox.
                colsSubDocType(3).HeaderText = ressource.GetString("Header_Default")
                colsSubDocType(3).Visible = True
                colsSubDocType(3).Width = FPS_COLWIDTH_DEFAULT
                colsSubDocType(3).Champs = "FORMAT"
                colsSubDocType(3).CellType = New TextCellType
                colsSubDocType(3).Locked = True
                InitSpread(FPS_GENERAL_DATA, colsSubDocType, 0, OperationMode.ExtendedSelect, 18, True)

            ' Customer and vendor categories are set up the same way: both bind IDCATEGORIE and
            ' LIBELLE, with Header_Category and FPS_COLWIDTH_CATEGORY. Each has its own column
            ' array.
            Case "Node_CustomerCategory"
                colsCustomerCategory(0).HeaderText = "IDCATEGORY"
                colsCustomerCategory(0).Visible = False
                colsCustomerCategory(0).Width = FPS_COLWIDTH_ID
                colsCustomerCategory(0).Champs = "IDCATEGORIE"
                colsCustomerCategory(0).CellType = New NumberCellType

                colsCustomerCategory(1).HeaderText = ressource.GetString("Header_Category")
                colsCustomerCategory(1).Visible = True
                colsCustomerCategory(1).Width = FPS_COLWIDTH_CATEGORY
                colsCustomerCategory(1).Champs = "LIBELLE"
                colsCustomerCategory(1).CellType = New TextCellType
                colsCustomerCategory(1).Locked = True
                InitSpread(FPS_GENERAL_DATA, colsCustomerCategory, 0, OperationMode.ExtendedSelect, 18, True)

            ' This repeats the customer-category layout in the separate colsVendorCategory array.
            ' A change to one list is not carried over to the other.
            Case "Node_VendorCategory"
                colsVendorCategory(0).HeaderText = "IDCATEGORY"
                colsVendorCategory(0).Visible = False
                colsVendorCategory(0).Width = FPS_COLWIDTH_ID
                colsVendorCategory(0).Champs = "IDCATEGORIE"
                colsVendorCategory(0).CellType = New NumberCellType

                colsVendorCategory(1).HeaderText = ressource.GetString("Header_Category")
                colsVendorCategory(1).Visible = True
                colsVendorCategory(1).Width = FPS_COLWIDTH_CATEGORY
                colsVendorCategory(1).Champs = "LIBELLE"
                colsVendorCategory(1).CellType = New TextCellType
                colsVendorCategory(1).Locked = True
                InitSpread(FPS_GENERAL_DATA, colsVendorCategory, 0, OperationMode.ExtendedSelect, 18, True)

            ' Departments use IDDEPARTEMENT for both the header and the key field.
            ' FPS_COLWIDTH_DEPARTMENT and Header_Department are also used for column 3 of the tray
            ' list.
            Case "Node_Department"
                colsDepartment(0).HeaderText = "IDDEPARTEMENT"
                colsDepartment(0).Visible = False
                colsDepartment(0).Width = FPS_COLWIDTH_ID
                colsDepartment(0).Champs = "IDDEPARTEMENT"
                colsDepartment(0).CellType = New NumberCellType

                colsDepartment(1).HeaderText = ressource.GetString("Header_Department")
                colsDepartment(1).Visible = True
                colsDepartment(1).Width = FPS_COLWIDTH_DEPARTMENT
                colsDepartment(1).Champs = "LIBELLE"
                colsDepartment(1).CellType = New TextCellType
                colsDepartment(1).Locked = True
                InitSpread(FPS_GENERAL_DATA, colsDepartment, 0, OperationMode.ExtendedSelect, 18, True)

            ' The full description comes first and the acronym (SIGLE) second. Each uses its
            ' own width constant.
            Case "Node_Incoterms"
                ' Incoterms have a hidden IDINCOTERM key, then the LIBELLE text and the SIGLE
                ' acronym, both locked.
                colsIncoterm(0).HeaderText = "IDINCOTERM"
                colsIncoterm(0).Visible = False
                colsIncoterm(0).Width = FPS_COLWIDTH_ID
                colsIncoterm(0).Champs = "IDINCOTERM"
                colsIncoterm(0).CellType = New NumberCellType

                colsIncoterm(1).HeaderText = ressource.GetString("Header_Description")
                colsIncoterm(1).Visible = True
                colsIncoterm(1).Width = FPS_COLWIDTH_INCOTERMFULL
                colsIncoterm(1).Champs = "LIBELLE"
                colsIncoterm(1).CellType = New TextCellType
                colsIncoterm(1).Locked = True

                ' SIGLE uses FPS_COLWIDTH_INCOTERM, while the description column before it uses
                ' FPS_COLWIDTH_INCOTERMFULL.
                colsIncoterm(2).HeaderText = ressource.GetString("Header_Acronym")
                colsIncoterm(2).Visible = True
                colsIncoterm(2).Width = FPS_COLWIDTH_INCOTERM
                colsIncoterm(2).Champs = "SIGLE"
                colsIncoterm(2).CellType = New TextCellType
                colsIncoterm(2).Locked = True
                InitSpread(FPS_GENERAL_DATA, colsIncoterm, 0, OperationMode.ExtendedSelect, 18, True)

            ' Receiving and final inspections build identical columns in the shared
            ' colsReceiptDelivery array. Both are governed by the same Right_CheckList right.
            Case "Node_Receiving"
                colsReceiptDelivery(0).HeaderText = "IDINSPECTION"
                colsReceiptDelivery(0).Visible = False
                colsReceiptDelivery(0).Width = FPS_COLWIDTH_ID
                colsReceiptDelivery(0).Champs = "IDINSPECTION"
                colsReceiptDelivery(0).CellType = New NumberCellType

                colsReceiptDelivery(1).HeaderText = ressource.GetString("Header_Inspection")
                colsReceiptDelivery(1).Visible = True
                colsReceiptDelivery(1).Width = FPS_COLWIDTH_INSPECTION
                colsReceiptDelivery(1).Champs = "LIBELLE"
                colsReceiptDelivery(1).CellType = New TextCellType
                colsReceiptDelivery(1).Locked = True

                ' The ArrayList is the item source for the combo. Its two ListItem entries are
                ' added in order, Yes first and No second.
                Dim AList As New ArrayList
                ' The combo offers two items, and the value stored in VALEURDEF is the Long
                ' paired with each label: Yes stores 1, No stores 0.
                AList.AddRange({New ListItem(ressource.GetString("Header_Yes"), CLng(1)), New ListItem(ressource.GetString("Header_No"), CLng(0))})
                ' A new combo and item list are built every time this list is chosen. The cell
                ' type is not shared between grid setups.
                Dim ComboCellType As New CSpreadCombo(AList, -1)
                ' The combo column is bound to VALEURDEF under the Header_ValidAnswer caption. It
                ' takes the default width, like the two checkboxes after it.
                colsReceiptDelivery(2).HeaderText = ressource.GetString("Header_ValidAnswer")
                colsReceiptDelivery(2).Visible = True
                colsReceiptDelivery(2).Width = FPS_COLWIDTH_DEFAULT
                colsReceiptDelivery(2).Champs = "VALEURDEF"
                ' The combo built above is assigned to this column only. Its HAlign is left unset,
                ' unlike the centered checkboxes.
                colsReceiptDelivery(2).CellType = ComboCellType
                ' The valid-answer combo, the neutral checkbox and the active checkbox are the
                ' only unlocked columns. They take input only once Right_CheckList grants
                ' Normal mode.
                colsReceiptDelivery(2).Locked = False

                ' NEUTRE and ACTIF are both checkbox columns with the default width and centered
                ' alignment.
                colsReceiptDelivery(3).HeaderText = ressource.GetString("Header_NeutralAnswer")
                colsReceiptDelivery(3).Visible = True
                colsReceiptDelivery(3).Width = FPS_COLWIDTH_DEFAULT
                colsReceiptDelivery(3).Champs = "NEUTRE"
                colsReceiptDelivery(3).CellType = New CheckBoxCellType
                colsReceiptDelivery(3).HAlign = CellHorizontalAlignment.Center
                colsReceiptDelivery(3).Locked = False
                ' The caption key Header_Inspection_actif has a lower-case suffix and is used
                ' exactly as written.
                colsReceiptDelivery(4).HeaderText = ressource.GetString("Header_Inspection_actif")
                colsReceiptDelivery(4).Visible = True
                colsReceiptDelivery(4).Width = FPS_COLWIDTH_DEFAULT
                colsReceiptDelivery(4).Champs = "ACTIF"
                colsReceiptDelivery(4).CellType = New CheckBoxCellType
                colsReceiptDelivery(4).HAlign = CellHorizontalAlignment.Center
                colsReceiptDelivery(4).Locked = False
                InitSpread(FPS_GENERAL_DATA, colsReceiptDelivery, 0, OperationMode.ExtendedSelect, 18, True)
                ' Right_CheckList is checked the same way for both inspection lists. A user
                ' who may edit one may also edit the other.
                For idx As Integer = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
                    Select Case DroitsUtilisateur.Tables("DROITS").Rows(idx).Item("LIBELLE")
                        ' Example: DROITS rows (Right_CheckList, True) and (Right_UOM, True) let
                        ' this grid switch to Normal. The unit list would switch too when opened,
                        ' through its own loop.
                        Case "Right_CheckList"
                            If CBool(DroitsUtilisateur.Tables("DROITS").Rows(idx).Item("MODIFIER")) = True Then
                                FPS_GENERAL_DATA_Sheet1.OperationMode = OperationMode.Normal
                                FPS_GENERAL_DATA_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
                                FPS_GENERAL_DATA_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
                            End If
                    End Select
                Next

            ' This repeats the receiving setup column for column. Both cases write into
            ' colsReceiptDelivery, so a change to one must be mirrored in the other to keep
            ' them alike.
            Case "Node_Final"
                ' Final inspections fill the same colsReceiptDelivery entries as receiving.
                ' Whichever list was chosen last holds the array's settings, though both write the
                ' same values.
                colsReceiptDelivery(0).HeaderText = "IDINSPECTION"
                colsReceiptDelivery(0).Visible = False
                colsReceiptDelivery(0).Width = FPS_COLWIDTH_ID
                colsReceiptDelivery(0).Champs = "IDINSPECTION"
                colsReceiptDelivery(0).CellType = New NumberCellType

                colsReceiptDelivery(1).HeaderText = ressource.GetString("Header_Inspection")
                colsReceiptDelivery(1).Visible = True
                colsReceiptDelivery(1).Width = FPS_COLWIDTH_INSPECTION
                colsReceiptDelivery(1).Champs = "LIBELLE"
                colsReceiptDelivery(1).CellType = New TextCellType
                colsReceiptDelivery(1).Locked = True

                ' Each Case branch is its own block scope in Visual Basic, so AList and
                ' ComboCellType can be declared again here without clashing with the receiving
                ' case.
                Dim AList As New ArrayList
                ' CLng makes the stored item values Long rather than Integer: 1 for the first item
                ' and 0 for the second, as in the receiving setup.
                AList.AddRange({New ListItem(ressource.GetString("Header_Yes"), CLng(1)), New ListItem(ressource.GetString("Header_No"), CLng(0))})
                ' A second combo instance is created here, separate from the one built for
                ' receiving.
                Dim ComboCellType As New CSpreadCombo(AList, -1)
                colsReceiptDelivery(2).HeaderText = ressource.GetString("Header_ValidAnswer")
                colsReceiptDelivery(2).Visible = True
                colsReceiptDelivery(2).Width = FPS_COLWIDTH_DEFAULT
                colsReceiptDelivery(2).Champs = "VALEURDEF"
                colsReceiptDelivery(2).CellType = ComboCellType
                colsReceiptDelivery(2).Locked = False

                colsReceiptDelivery(3).HeaderText = ressource.GetString("Header_NeutralAnswer")
                colsReceiptDelivery(3).Visible = True
                colsReceiptDelivery(3).Width = FPS_COLWIDTH_DEFAULT
                colsReceiptDelivery(3).Champs = "NEUTRE"
                colsReceiptDelivery(3).CellType = New CheckBoxCellType
                colsReceiptDelivery(3).HAlign = CellHorizontalAlignment.Center
                colsReceiptDelivery(3).Locked = False

                colsReceiptDelivery(4).HeaderText = ressource.GetString("Header_Inspection_actif")
                colsReceiptDelivery(4).Visible = True
                colsReceiptDelivery(4).Width = FPS_COLWIDTH_DEFAULT
                colsReceiptDelivery(4).Champs = "ACTIF"
                colsReceiptDelivery(4).CellType = New CheckBoxCellType
                colsReceiptDelivery(4).HAlign = CellHorizontalAlignment.Center
                colsReceiptDelivery(4).Locked = False
                InitSpread(FPS_GENERAL_DATA, colsReceiptDelivery, 0, OperationMode.ExtendedSelect, 18, True)

                For idx As Integer = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
                    Select Case DroitsUtilisateur.Tables("DROITS").Rows(idx).Item("LIBELLE")
                        Case "Right_CheckList"
                            If CBool(DroitsUtilisateur.Tables("DROITS").Rows(idx).Item("MODIFIER")) = True Then
                                FPS_GENERAL_DATA_Sheet1.OperationMode = OperationMode.Normal
                                FPS_GENERAL_DATA_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
                                FPS_GENERAL_DATA_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
                            End If
                    End Select
                Next

            ' Miscellaneous parameters carry a hidden parent key (IDPTEPARAMDIVERS) next to
            ' their own key. VALEUR is the only unlocked column, but no rights check follows,
            ' so the sheet stays in ExtendedSelect.
            Case "Node_MiscParam"
                ' Misc parameters have two hidden keys, IDPARAMDIVERS and IDPTEPARAMDIVERS, then
                ' the locked PARAMDIVERS name and the unlocked VALEUR.
                colsMiscParam(0).HeaderText = "IDPARAMDIVERS"
                colsMiscParam(0).Visible = False
                colsMiscParam(0).Width = FPS_COLWIDTH_ID
                colsMiscParam(0).Champs = "IDPARAMDIVERS"
                colsMiscParam(0).CellType = New NumberCellType

                colsMiscParam(1).HeaderText = "IDPTEPARAMDIVERS"
                colsMiscParam(1).Visible = False
                colsMiscParam(1).Width = FPS_COLWIDTH_ID
                colsMiscParam(1).Champs = "IDPTEPARAMDIVERS"
                colsMiscParam(1).CellType = New NumberCellType

                colsMiscParam(2).HeaderText = ressource.GetString("Header_MiscParam")
                colsMiscParam(2).Visible = True
                ' Fixed pixel widths are used here instead of FPS_COLWIDTH constants.
                colsMiscParam(2).Width = 200
                colsMiscParam(2).Champs = "PARAMDIVERS"
                colsMiscParam(2).CellType = New TextCellType
                colsMiscParam(2).Locked = True

                colsMiscParam(3).HeaderText = ressource.GetString("Header_Value")
                colsMiscParam(3).Visible = True
                colsMiscParam(3).Width = 150
                colsMiscParam(3).Champs = "VALEUR"
                colsMiscParam(3).CellType = New TextCellType
                colsMiscParam(3).Locked = False
                InitSpread(FPS_GENERAL_DATA, colsMiscParam, 0, OperationMode.ExtendedSelect, 18, True)

                ' The skin is assigned after InitSpread so that nothing later in this case
                ' replaces it. MAINROWBACKCOLOR is passed for two consecutive colour
                ' arguments.
                Dim mySkinMiscParam As New SheetSkin("Altetra", K_COLOR_SPREAD_BACKCOLOR, K_COLOR_SPREAD_CELLBACKCOLOR, K_COLOR_SPREAD_CELLFORECOLOR, Constantes.K_COLOR_SPREAD_GRIDLINECOLOR, GridLines.Both, K_COLOR_SPREAD_HEADERBACKCOLOR, K_COLOR_SPREAD_HEADERFORECOLOR, K_COLOR_SPREAD_SELECTIONBACKCOLOR, K_COLOR_SPREAD_SELECTIONFORECOLOR, K_COLOR_SPREAD_MAINROWBACKCOLOR, K_COLOR_SPREAD_MAINROWBACKCOLOR, False, False, True, True, True)
                ' Within this method, ActiveSkin is assigned only in this case.
                FPS_GENERAL_DATA_Sheet1.ActiveSkin = mySkinMiscParam

            ' Jobs have a hidden IDPRESTATION key and a locked label, in the colsJob array that
            ' effectivities also use.
            Case "Node_Job"
                colsJob(0).HeaderText = "IDPRESTATION"
                colsJob(0).Visible = False
                colsJob(0).Width = FPS_COLWIDTH_ID
                colsJob(0).Champs = "IDPRESTATION"
                colsJob(0).CellType = New NumberCellType

                colsJob(1).HeaderText = ressource.GetString("Header_Job")
                colsJob(1).Visible = True
                colsJob(1).Width = FPS_COLWIDTH_JOB
                colsJob(1).Champs = "LIBELLE"
                colsJob(1).CellType = New TextCellType
                colsJob(1).Locked = True
                InitSpread(FPS_GENERAL_DATA, colsJob, 0, OperationMode.ExtendedSelect, 18, True)

            ' Effectivities reuse the colsJob array. Both cases set columns 0 and 1 in full,
            ' so the list chosen last determines those settings.
            Case "Node_Effectivity"
                ' IDEFFECTIVITE replaces IDPRESTATION as column 0's field, and
                ' FPS_COLWIDTH_EFFECTIVITY replaces FPS_COLWIDTH_JOB. Both are written again each
                ' time this list is chosen.
                colsJob(0).HeaderText = "IDEFFECTIVITE"
                colsJob(0).Visible = False
                colsJob(0).Width = FPS_COLWIDTH_ID
                colsJob(0).Champs = "IDEFFECTIVITE"
                colsJob(0).CellType = New NumberCellType

                colsJob(1).HeaderText = ressource.GetString("Header_Effectivity")
                colsJob(1).Visible = True
                colsJob(1).Width = FPS_COLWIDTH_EFFECTIVITY
                colsJob(1).Champs = "LIBELLE"
                colsJob(1).CellType = New TextCellType
                colsJob(1).Locked = True
                InitSpread(FPS_GENERAL_DATA, colsJob, 0, OperationMode.ExtendedSelect, 18, True)

            ' Characteristics have a hidden IDCARACT key and one locked label, with no rights
            ' loop.
            Case "Node_Characteristic"
                colsCharacteristic(0).HeaderText = "IDCARACT"
                colsCharacteristic(0).Visible = False
                colsCharacteristic(0).Width = FPS_COLWIDTH_ID
                colsCharacteristic(0).Champs = "IDCARACT"
                colsCharacteristic(0).CellType = New NumberCellType

                colsCharacteristic(1).HeaderText = ressource.GetString("Header_Characteristic")
                colsCharacteristic(1).Visible = True
                colsCharacteristic(1).Width = FPS_COLWIDTH_CHARACTERISTIC
                colsCharacteristic(1).Champs = "LIBELLE"
                colsCharacteristic(1).CellType = New TextCellType
                colsCharacteristic(1).Locked = True
                InitSpread(FPS_GENERAL_DATA, colsCharacteristic, 0, OperationMode.ExtendedSelect, 18, True)

            ' The MilSpec list uses IDMILSPEC for both the hidden header and the bound field.
            Case "Node_MilSpec"
                colsMilSpec(0).HeaderText = "IDMILSPEC"
                colsMilSpec(0).Visible = False
                colsMilSpec(0).Width = FPS_COLWIDTH_ID
                colsMilSpec(0).Champs = "IDMILSPEC"
                colsMilSpec(0).CellType = New NumberCellType

                colsMilSpec(1).HeaderText = ressource.GetString("Header_MilSpec")
                colsMilSpec(1).Visible = True
                colsMilSpec(1).Width = FPS_COLWIDTH_MILSPEC
                colsMilSpec(1).Champs = "LIBELLE"
                colsMilSpec(1).CellType = New TextCellType
                colsMilSpec(1).Locked = True
                InitSpread(FPS_GENERAL_DATA, colsMilSpec, 0, OperationMode.ExtendedSelect, 18, True)

            ' The header IDNATOSPEC and the bound field IDOTANSPEC are spelled differently and are
            ' kept as written.
            Case "Node_NATOSpec"
                colsNATOSpec(0).HeaderText = "IDNATOSPEC"
                colsNATOSpec(0).Visible = False
                colsNATOSpec(0).Width = FPS_COLWIDTH_ID
                colsNATOSpec(0).Champs = "IDOTANSPEC"
                colsNATOSpec(0).CellType = New NumberCellType

                colsNATOSpec(1).HeaderText = ressource.GetString("Header_NATOSpec")
                colsNATOSpec(1).Visible = True
                colsNATOSpec(1).Width = FPS_COLWIDTH_NATOSPEC
                colsNATOSpec(1).Champs = "LIBELLE"
                colsNATOSpec(1).CellType = New TextCellType
                colsNATOSpec(1).Locked = True
                InitSpread(FPS_GENERAL_DATA, colsNATOSpec, 0, OperationMode.ExtendedSelect, 18, True)

            ' Here too, the header IDOTHERSPEC differs from the bound field IDAUTRESPEC.
            Case "Node_OtherSpec"
                colsOtherSpec(0).HeaderText = "IDOTHERSPEC"
                colsOtherSpec(0).Visible = False
                colsOtherSpec(0).Width = FPS_COLWIDTH_ID
                colsOtherSpec(0).Champs = "IDAUTRESPEC"
                colsOtherSpec(0).CellType = New NumberCellType

                colsOtherSpec(1).HeaderText = ressource.GetString("Header_OtherSpec")
                colsOtherSpec(1).Visible = True
                colsOtherSpec(1).Width = FPS_COLWIDTH_OTHERSPEC
                colsOtherSpec(1).Champs = "LIBELLE"
                colsOtherSpec(1).CellType = New TextCellType
                colsOtherSpec(1).Locked = True
                InitSpread(FPS_GENERAL_DATA, colsOtherSpec, 0, OperationMode.ExtendedSelect, 18, True)

            ' Custom tariff headings bind their key to IDTITRETARIF and use
            ' FPS_COLWIDTH_TARIFFHEADING for the label.
            Case "Node_CustomTariffHeading"
                colsCustomTariffHeading(0).HeaderText = "IDCUSTOMTARIFFHEADING"
                colsCustomTariffHeading(0).Visible = False
                colsCustomTariffHeading(0).Width = FPS_COLWIDTH_ID
                colsCustomTariffHeading(0).Champs = "IDTITRETARIF"
                colsCustomTariffHeading(0).CellType = New NumberCellType

                colsCustomTariffHeading(1).HeaderText = ressource.GetString("Header_CustomTariffHeading")
                colsCustomTariffHeading(1).Visible = True
                colsCustomTariffHeading(1).Width = FPS_COLWIDTH_TARIFFHEADING
                colsCustomTariffHeading(1).Champs = "LIBELLE"
                colsCustomTariffHeading(1).CellType = New TextCellType
                colsCustomTariffHeading(1).Locked = True
                InitSpread(FPS_GENERAL_DATA, colsCustomTariffHeading, 0, OperationMode.ExtendedSelect, 18, True)

            ' Documentation uses IDDOCUMENTATION for both header and key. Its width constant
            ' FPS_COLWIDTH_DOCUMENTATION is shared with the trace list.
            Case "Node_Documentation"
                colsDocumentation(0).HeaderText = "IDDOCUMENTATION"
                colsDocumentation(0).Visible = False
                colsDocumentation(0).Width = FPS_COLWIDTH_ID
                colsDocumentation(0).Champs = "IDDOCUMENTATION"
                colsDocumentation(0).CellType = New NumberCellType

                colsDocumentation(1).HeaderText = ressource.GetString("Header_Documentation")
                colsDocumentation(1).Visible = True
                colsDocumentation(1).Width = FPS_COLWIDTH_DOCUMENTATION
                colsDocumentation(1).Champs = "LIBELLE"
                colsDocumentation(1).CellType = New TextCellType
                colsDocumentation(1).Locked = True
                InitSpread(FPS_GENERAL_DATA, colsDocumentation, 0, OperationMode.ExtendedSelect, 18, True)

            ' The key field here is idTrace in lower case. The header and Champs must keep
            ' that exact spelling.
            Case "Node_Trace"
                colsTrace(0).HeaderText = "idTrace"
                colsTrace(0).Visible = False
                colsTrace(0).Width = FPS_COLWIDTH_ID
                colsTrace(0).Champs = "idTrace"
                colsTrace(0).CellType = New NumberCellType

                colsTrace(1).HeaderText = ressource.GetString("Header_Trace")
                colsTrace(1).Visible = True
                ' Traces reuse the documentation width constant rather than having one of
                ' their own.
                colsTrace(1).Width = FPS_COLWIDTH_DOCUMENTATION
                ' The visible trace text is bound to TRACE rather than LIBELLE.
                colsTrace(1).Champs = "TRACE"
                colsTrace(1).CellType = New TextCellType
                colsTrace(1).Locked = True
                InitSpread(FPS_GENERAL_DATA, colsTrace, 0, OperationMode.ExtendedSelect, 18, True)

            ' Import licences have a hidden IDLICENCEIMPORT key and one locked label, with no
            ' rights loop.
            Case "Node_ImportLicence"
                colsImportLicence(0).HeaderText = "IDLICENCEIMPORT"
                colsImportLicence(0).Visible = False
                colsImportLicence(0).Width = FPS_COLWIDTH_ID
                colsImportLicence(0).Champs = "IDLICENCEIMPORT"
                colsImportLicence(0).CellType = New NumberCellType

                colsImportLicence(1).HeaderText = ressource.GetString("Header_ImportLicence")
                colsImportLicence(1).Visible = True
                colsImportLicence(1).Width = FPS_COLWIDTH_IMPORTLICENCE
                colsImportLicence(1).Champs = "LIBELLE"
                colsImportLicence(1).CellType = New TextCellType
                colsImportLicence(1).Locked = True
                InitSpread(FPS_GENERAL_DATA, colsImportLicence, 0, OperationMode.ExtendedSelect, 18, True)

            ' ATA chapters bind their key to IDCHAPITREATA and use FPS_COLWIDTH_ATA for the label.
            Case "Node_ATAChapter"
                colsATAChapter(0).HeaderText = "IDATACHAPTER"
                colsATAChapter(0).Visible = False
                colsATAChapter(0).Width = FPS_COLWIDTH_ID
                colsATAChapter(0).Champs = "IDCHAPITREATA"
                colsATAChapter(0).CellType = New NumberCellType

                colsATAChapter(1).HeaderText = ressource.GetString("Header_ATAChapter")
                colsATAChapter(1).Visible = True
                colsATAChapter(1).Width = FPS_COLWIDTH_ATA
                colsATAChapter(1).Champs = "LIBELLE"
                colsATAChapter(1).CellType = New TextCellType
                colsATAChapter(1).Locked = True
                InitSpread(FPS_GENERAL_DATA, colsATAChapter, 0, OperationMode.ExtendedSelect, 18, True)

            ' Costs bind their key to IDFRAIS under the hidden header IDCOST.
            Case "Node_Cost"
                colsCosts(0).HeaderText = "IDCOST"
                colsCosts(0).Visible = False
                colsCosts(0).Width = FPS_COLWIDTH_ID
                colsCosts(0).Champs = "IDFRAIS"
                colsCosts(0).CellType = New NumberCellType

                colsCosts(1).HeaderText = ressource.GetString("Header_Cost")
                colsCosts(1).Visible = True
                colsCosts(1).Width = FPS_COLWIDTH_COST
                colsCosts(1).Champs = "LIBELLE"
                colsCosts(1).CellType = New TextCellType
                colsCosts(1).Locked = True
                InitSpread(FPS_GENERAL_DATA, colsCosts, 0, OperationMode.ExtendedSelect, 18, True)

            ' Certifications bind IDCERTIFICATION under IDCERTIF, the hidden header literal also
            ' used by the certification-type and certification-code lists.
            Case "Node_Certification"
                colsCertifications(0).HeaderText = "IDCERTIF"
                colsCertifications(0).Visible = False
                colsCertifications(0).Width = FPS_COLWIDTH_ID
                colsCertifications(0).Champs = "IDCERTIFICATION"
                colsCertifications(0).CellType = New NumberCellType

                colsCertifications(1).HeaderText = ressource.GetString("Header_Certification")
                colsCertifications(1).Visible = True
                colsCertifications(1).Width = FPS_COLWIDTH_CERTIF
                colsCertifications(1).Champs = "LIBELLE"
                colsCertifications(1).CellType = New TextCellType
                colsCertifications(1).Locked = True
                InitSpread(FPS_GENERAL_DATA, colsCertifications, 0, OperationMode.ExtendedSelect, 18, True)

            ' Receipt types bind IDTYPEE and delivery types bind IDTYPES. Both use the header
            ' IDTYPE and the label width FPS_COLWIDTH_ESTYPE.
            Case "Node_ReceiptType"
                colsReceiptType(0).HeaderText = "IDTYPE"
                colsReceiptType(0).Visible = False
                colsReceiptType(0).Width = FPS_COLWIDTH_ID
                colsReceiptType(0).Champs = "IDTYPEE"
                colsReceiptType(0).CellType = New NumberCellType

                colsReceiptType(1).HeaderText = ressource.GetString("Header_ReceiptType")
                colsReceiptType(1).Visible = True
                colsReceiptType(1).Width = FPS_COLWIDTH_ESTYPE
                colsReceiptType(1).Champs = "LIBELLE"
                colsReceiptType(1).CellType = New TextCellType
                colsReceiptType(1).Locked = True
                InitSpread(FPS_GENERAL_DATA, colsReceiptType, 0, OperationMode.ExtendedSelect, 18, True)

            ' This has the same shape as receipt types, in colsDeliveryType, which the comments
            ' list also fills.
            Case "Node_DeliveryType"
                colsDeliveryType(0).HeaderText = "IDTYPE"
                colsDeliveryType(0).Visible = False
                colsDeliveryType(0).Width = FPS_COLWIDTH_ID
                colsDeliveryType(0).Champs = "IDTYPES"
                colsDeliveryType(0).CellType = New NumberCellType

                colsDeliveryType(1).HeaderText = ressource.GetString("Header_DeliveryType")
                colsDeliveryType(1).Visible = True
                colsDeliveryType(1).Width = FPS_COLWIDTH_ESTYPE
                colsDeliveryType(1).Champs = "LIBELLE"
                colsDeliveryType(1).CellType = New TextCellType
                colsDeliveryType(1).Locked = True
                InitSpread(FPS_GENERAL_DATA, colsDeliveryType, 0, OperationMode.ExtendedSelect, 18, True)

            ' Comments reuse the colsDeliveryType array and bind column 1 to TITRE instead of
            ' LIBELLE. Delivery types reassign both columns each time they are chosen.
            Case "Node_Comments"
                ' Choosing delivery types after comments resets column 0 to IDTYPES and column 1
                ' to LIBELLE at FPS_COLWIDTH_ESTYPE.
                colsDeliveryType(0).HeaderText = "IDCOMMENT"
                colsDeliveryType(0).Visible = False
                colsDeliveryType(0).Width = FPS_COLWIDTH_ID
                colsDeliveryType(0).Champs = "IDCOMMENTAIRE"
                colsDeliveryType(0).CellType = New NumberCellType

                colsDeliveryType(1).HeaderText = ressource.GetString("Header_Title")
                colsDeliveryType(1).Visible = True
                ' FPS_COLWIDTH_TITLE is used by this column only in this method.
                colsDeliveryType(1).Width = FPS_COLWIDTH_TITLE
                colsDeliveryType(1).Champs = "TITRE"
                colsDeliveryType(1).CellType = New TextCellType
                colsDeliveryType(1).Locked = True
                InitSpread(FPS_GENERAL_DATA, colsDeliveryType, 0, OperationMode.ExtendedSelect, 18, True)

            ' Trays show the site, department and sub-document type as text labels. No rights
            ' check follows, so all five columns stay read-only.
            Case "Node_Trays"
                ' Trays have a hidden IDBANETTE key, then four locked text columns: LIBELLE, SITE,
                ' DEPARTEMENT and SOUSTYPEDOC.
                colsTrays(0).HeaderText = "IDTRAY"
                colsTrays(0).Visible = False
                colsTrays(0).Width = FPS_COLWIDTH_ID
                colsTrays(0).Champs = "IDBANETTE"
                colsTrays(0).CellType = New NumberCellType

                colsTrays(1).HeaderText = ressource.GetString("Header_Tray")
                colsTrays(1).Visible = True
                colsTrays(1).Width = FPS_COLWIDTH_TRAY
                colsTrays(1).Champs = "LIBELLE"
                colsTrays(1).CellType = New TextCellType
                colsTrays(1).Locked = True

                colsTrays(2).HeaderText = ressource.GetString("Header_Site")
                colsTrays(2).Visible = True
                ' FPS_COLWIDTH_THIRD is used only for the site column here. The department and
                ' sub-document type columns reuse the widths of their own lists.
                colsTrays(2).Width = FPS_COLWIDTH_THIRD
                colsTrays(2).Champs = "SITE"
                colsTrays(2).CellType = New TextCellType
                colsTrays(2).Locked = True

                colsTrays(3).HeaderText = ressource.GetString("Header_Department")
                colsTrays(3).Visible = True
                colsTrays(3).Width = FPS_COLWIDTH_DEPARTMENT
                colsTrays(3).Champs = "DEPARTEMENT"
                colsTrays(3).CellType = New TextCellType
                colsTrays(3).Locked = True

                colsTrays(4).HeaderText = ressource.GetString("Header_SubDocType")
                colsTrays(4).Visible = True
                colsTrays(4).Width = FPS_COLWIDTH_SUBDOCTYPE
                colsTrays(4).Champs = "SOUSTYPEDOC"
                colsTrays(4).CellType = New TextCellType
                colsTrays(4).Locked = True
                ' No rights loop follows, so InitSpread is the last call for trays and the sheet
                ' keeps the ExtendedSelect mode passed to it.
                InitSpread(FPS_GENERAL_DATA, colsTrays, 0, OperationMode.ExtendedSelect, 18, True)
        End Select
    End Sub

#End Region
End Class
