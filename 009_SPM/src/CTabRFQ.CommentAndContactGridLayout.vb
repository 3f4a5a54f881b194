' Lays out the two secondary grids of the RFQ tab: the comment sheet of the RFQ spread and the
' contact spread, after handing the first RFQ sheet to MiseEnFormeSpreadRFQ. One array of
' SpreadColumn definitions is filled slot by slot, each slot chosen by a Constantes index
' constant, and then passed to InitSpread. The same variable is then re-dimensioned and refilled
' for the contact grid. Header captions come from the ressource string table, and widths and most
' visibility flags come from Constantes, so what a user sees is mostly decided there. In both
' grids the identifier columns are hidden and the data columns locked, so only checkbox columns
' can be edited.
Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports TalvoVia
Imports VB = Microsoft.VisualBasic
Imports System.Data
Imports AMS_DBTools

Partial Public Class CTabRFQ
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Builds the column definitions for FPS_RFQ_Sheet2 and FPS_CONTACT and applies them. Every
    ''' step writes directly to those sheets, so they must already exist when this runs.
    ''' </summary>
    Private Sub MiseEnFormeSpread()

        ' Bound 13 gives slots 0 to 13, which is fourteen entries, and fourteen comment-sheet
        ' columns are configured below. A new column needs this bound raised too, or its index
        ' falls outside the array and the assignment throws.
        Dim SCol(13) As SpreadColumn
        ' The first sheet has its own layout routine and never receives SCol, so it is formatted
        ' before the array is filled.
        MiseEnFormeSpreadRFQ(FPS_RFQ_Sheet1)

#Region "FPS_RFQ_FPS_RFQ_Sheet2"

        'Set properties of the columns
        'A_PlaceDansTableau 
        SCol(Constantes.FPS_COL_RFQ_COMMENT_INDEXLIGNE).HeaderText = "INDEXLIGNE"
        ' The three identifier columns share the ID width but are always invisible, whatever the
        ' Constantes flags say. Their numeric values stay in the sheet without ever being shown.
        SCol(Constantes.FPS_COL_RFQ_COMMENT_INDEXLIGNE).Width = Constantes.FPS_COLWIDTH_ID
        SCol(Constantes.FPS_COL_RFQ_COMMENT_INDEXLIGNE).Visible = False
        SCol(Constantes.FPS_COL_RFQ_COMMENT_INDEXLIGNE).CellType = New NumberCellType

        SCol(Constantes.FPS_COL_RFQ_COMMENT_INDEXCOM).HeaderText = "INDEXCOM"
        SCol(Constantes.FPS_COL_RFQ_COMMENT_INDEXCOM).Width = Constantes.FPS_COLWIDTH_ID
        SCol(Constantes.FPS_COL_RFQ_COMMENT_INDEXCOM).Visible = False
        SCol(Constantes.FPS_COL_RFQ_COMMENT_INDEXCOM).CellType = New NumberCellType

        SCol(Constantes.FPS_COL_RFQ_COMMENT_RANG).HeaderText = "RANG"
        SCol(Constantes.FPS_COL_RFQ_COMMENT_RANG).Width = Constantes.FPS_COLWIDTH_ID
        SCol(Constantes.FPS_COL_RFQ_COMMENT_RANG).Visible = False
        SCol(Constantes.FPS_COL_RFQ_COMMENT_RANG).CellType = New NumberCellType

        SCol(Constantes.FPS_COL_RFQ_COMMENT_PN).HeaderText = ressource.GetString("Header_PartNumber")
        SCol(Constantes.FPS_COL_RFQ_COMMENT_PN).Width = Constantes.FPS_COLWIDTH_PN
        ' Unlike the hidden identifiers, this column's visibility comes from a Constantes flag.
        ' The same holds for every column below that reads a _VISIBLE constant, so showing or
        ' hiding one is done there, not here.
        SCol(Constantes.FPS_COL_RFQ_COMMENT_PN).Visible = Constantes.FPS_COL_RFQ_COMMENT_PN_VISIBLE
        SCol(Constantes.FPS_COL_RFQ_COMMENT_PN).CellType = New TextCellType
        SCol(Constantes.FPS_COL_RFQ_COMMENT_PN).HAlign = CellHorizontalAlignment.Left
        ' Locked True keeps part number, description, condition and quantity read-only in this
        ' grid. They are shown for reference only.
        SCol(Constantes.FPS_COL_RFQ_COMMENT_PN).Locked = True

        SCol(Constantes.FPS_COL_RFQ_COMMENT_DESCRIPTION).HeaderText = ressource.GetString("Header_Description")
        SCol(Constantes.FPS_COL_RFQ_COMMENT_DESCRIPTION).Width = Constantes.FPS_COLWIDTH_DESCRIPTION
        SCol(Constantes.FPS_COL_RFQ_COMMENT_DESCRIPTION).Visible = Constantes.FPS_COL_RFQ_COMMENT_DESCRIPTION_VISIBLE
        SCol(Constantes.FPS_COL_RFQ_COMMENT_DESCRIPTION).CellType = New TextCellType
        SCol(Constantes.FPS_COL_RFQ_COMMENT_DESCRIPTION).HAlign = CellHorizontalAlignment.Left
        SCol(Constantes.FPS_COL_RFQ_COMMENT_DESCRIPTION).Locked = True

        'A_PlaceDansTableau 
        SCol(Constantes.FPS_COL_RFQ_COMMENT_COND).HeaderText = ressource.GetString("Header_Cond")
        SCol(Constantes.FPS_COL_RFQ_COMMENT_COND).Width = Constantes.FPS_COLWIDTH_CD
        SCol(Constantes.FPS_COL_RFQ_COMMENT_COND).Visible = Constantes.FPS_COL_RFQ_COMMENT_COND_VISIBLE
        SCol(Constantes.FPS_COL_RFQ_COMMENT_COND).CellType = New TextCellType
        SCol(Constantes.FPS_COL_RFQ_COMMENT_COND).HAlign = CellHorizontalAlignment.Left
        SCol(Constantes.FPS_COL_RFQ_COMMENT_COND).Locked = True

        SCol(Constantes.FPS_COL_RFQ_COMMENT_QTY).HeaderText = ressource.GetString("Header_Qty")
        SCol(Constantes.FPS_COL_RFQ_COMMENT_QTY).Width = Constantes.FPS_COLWIDTH_QTY
        SCol(Constantes.FPS_COL_RFQ_COMMENT_QTY).Visible = Constantes.FPS_COL_RFQ_COMMENT_QTY_VISIBLE
        ' Quantity uses a number cell type and right alignment, so figures line up by their last
        ' digit, unlike the left-aligned text columns above.
        SCol(Constantes.FPS_COL_RFQ_COMMENT_QTY).CellType = New NumberCellType
        SCol(Constantes.FPS_COL_RFQ_COMMENT_QTY).HAlign = CellHorizontalAlignment.Right
        SCol(Constantes.FPS_COL_RFQ_COMMENT_QTY).Locked = True

#Region "Print Info"

        'A_PlaceDansTableau 
        SCol(Constantes.FPS_COL_RFQ_COMMENT_PRINTCERTIF).HeaderText = ressource.GetString("Header_Certification")
        ' All seven checkbox columns in this region share the print-info width and centred
        ' alignment, which gives a uniform block of tick boxes.
        SCol(Constantes.FPS_COL_RFQ_COMMENT_PRINTCERTIF).Width = Constantes.FPS_COLWIDTH_PRINT_INFO_PN
        SCol(Constantes.FPS_COL_RFQ_COMMENT_PRINTCERTIF).Visible = Constantes.FPS_COL_RFQ_COMMENT_PRINTCERTIF_VISIBLE
        SCol(Constantes.FPS_COL_RFQ_COMMENT_PRINTCERTIF).CellType = New CheckBoxCellType
        SCol(Constantes.FPS_COL_RFQ_COMMENT_PRINTCERTIF).HAlign = CellHorizontalAlignment.Center
        ' Locked False makes these checkboxes the only editable cells in the comment grid. A user
        ' can tick or clear them while the descriptive columns stay fixed.
        SCol(Constantes.FPS_COL_RFQ_COMMENT_PRINTCERTIF).Locked = False

        'A_PlaceDansTableau 
        SCol(Constantes.FPS_COL_RFQ_COMMENT_PRINTKIT).HeaderText = ressource.GetString("Header_Kit")
        SCol(Constantes.FPS_COL_RFQ_COMMENT_PRINTKIT).Width = Constantes.FPS_COLWIDTH_PRINT_INFO_PN
        SCol(Constantes.FPS_COL_RFQ_COMMENT_PRINTKIT).Visible = Constantes.FPS_COL_RFQ_COMMENT_PRINTKIT_VISIBLE
        SCol(Constantes.FPS_COL_RFQ_COMMENT_PRINTKIT).CellType = New CheckBoxCellType
        SCol(Constantes.FPS_COL_RFQ_COMMENT_PRINTKIT).HAlign = CellHorizontalAlignment.Center
        SCol(Constantes.FPS_COL_RFQ_COMMENT_PRINTKIT).Locked = False

        'A_PlaceDansTableau 
        SCol(Constantes.FPS_COL_RFQ_COMMENT_PRINTEFFECTIVITY).HeaderText = ressource.GetString("Header_Effectivity")
        SCol(Constantes.FPS_COL_RFQ_COMMENT_PRINTEFFECTIVITY).Width = Constantes.FPS_COLWIDTH_PRINT_INFO_PN
        SCol(Constantes.FPS_COL_RFQ_COMMENT_PRINTEFFECTIVITY).Visible = Constantes.FPS_COL_RFQ_COMMENT_PRINTEFFECTIVITY_VISIBLE
        SCol(Constantes.FPS_COL_RFQ_COMMENT_PRINTEFFECTIVITY).CellType = New CheckBoxCellType
        SCol(Constantes.FPS_COL_RFQ_COMMENT_PRINTEFFECTIVITY).HAlign = CellHorizontalAlignment.Center
        SCol(Constantes.FPS_COL_RFQ_COMMENT_PRINTEFFECTIVITY).Locked = False

        'A_PlaceDansTableau 
        SCol(Constantes.FPS_COL_RFQ_COMMENT_PRINTCARACT).HeaderText = ressource.GetString("Header_Characteristic")
        SCol(Constantes.FPS_COL_RFQ_COMMENT_PRINTCARACT).Width = Constantes.FPS_COLWIDTH_PRINT_INFO_PN
        SCol(Constantes.FPS_COL_RFQ_COMMENT_PRINTCARACT).Visible = Constantes.FPS_COL_RFQ_COMMENT_PRINTCARACT_VISIBLE
        SCol(Constantes.FPS_COL_RFQ_COMMENT_PRINTCARACT).CellType = New CheckBoxCellType
        SCol(Constantes.FPS_COL_RFQ_COMMENT_PRINTCARACT).HAlign = CellHorizontalAlignment.Center
        SCol(Constantes.FPS_COL_RFQ_COMMENT_PRINTCARACT).Locked = False

        ' Like its neighbours, this column is unlocked and centred; only its header key and
        ' visibility flag differ.
        SCol(Constantes.FPS_COL_RFQ_COMMENT_PRINTTYPEALTERNATE).HeaderText = ressource.GetString("Header_TypeAlternate")
        SCol(Constantes.FPS_COL_RFQ_COMMENT_PRINTTYPEALTERNATE).Width = Constantes.FPS_COLWIDTH_PRINT_INFO_PN
        SCol(Constantes.FPS_COL_RFQ_COMMENT_PRINTTYPEALTERNATE).Visible = Constantes.FPS_COL_RFQ_COMMENT_PRINTTYPEALTERNATE_VISIBLE
        SCol(Constantes.FPS_COL_RFQ_COMMENT_PRINTTYPEALTERNATE).CellType = New CheckBoxCellType
        SCol(Constantes.FPS_COL_RFQ_COMMENT_PRINTTYPEALTERNATE).HAlign = CellHorizontalAlignment.Center
        SCol(Constantes.FPS_COL_RFQ_COMMENT_PRINTTYPEALTERNATE).Locked = False

        'A_PlaceDansTableau 
        SCol(Constantes.FPS_COL_RFQ_COMMENT_PRINTHAZMATERIAL).HeaderText = ressource.GetString("Header_HazMaterial")
        SCol(Constantes.FPS_COL_RFQ_COMMENT_PRINTHAZMATERIAL).Width = Constantes.FPS_COLWIDTH_PRINT_INFO_PN
        SCol(Constantes.FPS_COL_RFQ_COMMENT_PRINTHAZMATERIAL).Visible = Constantes.FPS_COL_RFQ_COMMENT_PRINTHAZMATERIAL_VISIBLE
        SCol(Constantes.FPS_COL_RFQ_COMMENT_PRINTHAZMATERIAL).CellType = New CheckBoxCellType
        SCol(Constantes.FPS_COL_RFQ_COMMENT_PRINTHAZMATERIAL).HAlign = CellHorizontalAlignment.Center
        SCol(Constantes.FPS_COL_RFQ_COMMENT_PRINTHAZMATERIAL).Locked = False

        ' This is the last of the seven print flags. Any new flag column needs its own index
        ' constant within 0 to 13, or a larger initial bound.
        SCol(Constantes.FPS_COL_RFQ_COMMENT_PRINTOTHERDATA).HeaderText = ressource.GetString("Header_OtherData")
        SCol(Constantes.FPS_COL_RFQ_COMMENT_PRINTOTHERDATA).Width = Constantes.FPS_COLWIDTH_PRINT_INFO_PN
        SCol(Constantes.FPS_COL_RFQ_COMMENT_PRINTOTHERDATA).Visible = Constantes.FPS_COL_RFQ_COMMENT_PRINTOTHERDATA_VISIBLE
        SCol(Constantes.FPS_COL_RFQ_COMMENT_PRINTOTHERDATA).CellType = New CheckBoxCellType
        SCol(Constantes.FPS_COL_RFQ_COMMENT_PRINTOTHERDATA).HAlign = CellHorizontalAlignment.Center
        SCol(Constantes.FPS_COL_RFQ_COMMENT_PRINTOTHERDATA).Locked = False

#End Region

        ' Applies the fourteen definitions to the comment sheet in extended-select mode, leaving
        ' the remaining numeric arguments to InitSpread. The call comes before the ReDim, so this
        ' sheet gets the comment columns and not the contact ones.
        InitSpread(FPS_RFQ_Sheet2, SCol, 0, OperationMode.ExtendedSelect, 18)

        ' The skin is built entirely from the K_COLOR_SPREAD constants, with the main-row back
        ' colour passed in two consecutive colour slots. It is assigned after InitSpread, and
        ' nothing later in this method changes these colours.
        FPS_RFQ_Sheet2.ActiveSkin = New SheetSkin("Altetra", Constantes.K_COLOR_SPREAD_BACKCOLOR, Constantes.K_COLOR_SPREAD_CELLBACKCOLOR, _
                                        Constantes.K_COLOR_SPREAD_CELLFORECOLOR, Constantes.K_COLOR_SPREAD_GRIDLINECOLOR, GridLines.Both, Constantes.K_COLOR_SPREAD_HEADERBACKCOLOR, _
                                        Constantes.K_COLOR_SPREAD_HEADERFORECOLOR, Constantes.K_COLOR_SPREAD_SELECTIONBACKCOLOR, Constantes.K_COLOR_SPREAD_SELECTIONFORECOLOR, _
                                        Constantes.K_COLOR_SPREAD_MAINROWBACKCOLOR, Constantes.K_COLOR_SPREAD_MAINROWBACKCOLOR, False, False, True, True, True)

        ' Sets a fixed width of 60 for the first row-header column of the comment sheet. This is
        ' separate from the Constantes widths used for the data columns.
        FPS_RFQ_Sheet2.RowHeader.Columns(0).Width = 60

#End Region

#Region "Contact"

        ' ReDim without Preserve allocates a fresh 11-slot array (0 to 10) and drops every
        ' comment-sheet definition. Without it, leftover widths and cell types would stay in the
        ' slots, and the 14-entry array would hand extra columns to the contact grid. Because a
        ' new array is created, the one already given to InitSpread above is not touched by the
        ' assignments that follow.
        ReDim SCol(10)

        'A_PlaceDansTableau 
        SCol(Constantes.FPS_COL_RFQ_CONTACT_INDEX).HeaderText = "INDEX"
        ' As in the comment grid, the index column is always hidden and numeric, regardless of the
        ' visibility constants.
        SCol(Constantes.FPS_COL_RFQ_CONTACT_INDEX).Width = Constantes.FPS_COLWIDTH_ID
        SCol(Constantes.FPS_COL_RFQ_CONTACT_INDEX).Visible = False
        SCol(Constantes.FPS_COL_RFQ_CONTACT_INDEX).CellType = New NumberCellType

        'A_PlaceDansTableau 
        SCol(Constantes.FPS_COL_RFQ_CONTACT_LASTNAME).HeaderText = ressource.GetString("Header_LastName")
        ' The contact text columns set no HAlign, so they keep the default alignment, and each of
        ' them is locked against editing.
        SCol(Constantes.FPS_COL_RFQ_CONTACT_LASTNAME).Width = Constantes.FPS_COLWIDTH_LASTNAME
        SCol(Constantes.FPS_COL_RFQ_CONTACT_LASTNAME).Visible = Constantes.FPS_COL_RFQ_CONTACT_LASTNAME_VISIBLE
        SCol(Constantes.FPS_COL_RFQ_CONTACT_LASTNAME).CellType = New TextCellType
        SCol(Constantes.FPS_COL_RFQ_CONTACT_LASTNAME).Locked = True

        'A_PlaceDansTableau 
        SCol(Constantes.FPS_COL_RFQ_CONTACT_FIRSTNAME).HeaderText = ressource.GetString("Header_FirstName")
        SCol(Constantes.FPS_COL_RFQ_CONTACT_FIRSTNAME).Width = Constantes.FPS_COLWIDTH_FIRSTNAME
        SCol(Constantes.FPS_COL_RFQ_CONTACT_FIRSTNAME).Visible = Constantes.FPS_COL_RFQ_CONTACT_FIRSTNAME_VISIBLE
        SCol(Constantes.FPS_COL_RFQ_CONTACT_FIRSTNAME).CellType = New TextCellType
        SCol(Constantes.FPS_COL_RFQ_CONTACT_FIRSTNAME).Locked = True

        'A_PlaceDansTableau 
        SCol(Constantes.FPS_COL_RFQ_CONTACT_PHONE).HeaderText = ressource.GetString("Header_Phone")
        SCol(Constantes.FPS_COL_RFQ_CONTACT_PHONE).Width = Constantes.FPS_COLWIDTH_PHONE
        SCol(Constantes.FPS_COL_RFQ_CONTACT_PHONE).Visible = Constantes.FPS_COL_RFQ_CONTACT_PHONE_VISIBLE
        SCol(Constantes.FPS_COL_RFQ_CONTACT_PHONE).CellType = New TextCellType
        SCol(Constantes.FPS_COL_RFQ_CONTACT_PHONE).Locked = True

        'A_PlaceDansTableau 
        SCol(Constantes.FPS_COL_RFQ_CONTACT_MOBILE).HeaderText = ressource.GetString("Header_Mobile")
        ' Mobile and fax reuse the phone width, so changing FPS_COLWIDTH_PHONE resizes all three
        ' number columns together.
        SCol(Constantes.FPS_COL_RFQ_CONTACT_MOBILE).Width = Constantes.FPS_COLWIDTH_PHONE
        SCol(Constantes.FPS_COL_RFQ_CONTACT_MOBILE).Visible = Constantes.FPS_COL_RFQ_CONTACT_MOBILE_VISIBLE
        SCol(Constantes.FPS_COL_RFQ_CONTACT_MOBILE).CellType = New TextCellType
        SCol(Constantes.FPS_COL_RFQ_CONTACT_MOBILE).Locked = True

        'A_PlaceDansTableau 
        SCol(Constantes.FPS_COL_RFQ_CONTACT_FAX).HeaderText = ressource.GetString("Header_Fax")
        SCol(Constantes.FPS_COL_RFQ_CONTACT_FAX).Width = Constantes.FPS_COLWIDTH_PHONE
        SCol(Constantes.FPS_COL_RFQ_CONTACT_FAX).Visible = Constantes.FPS_COL_RFQ_CONTACT_FAX_VISIBLE
        SCol(Constantes.FPS_COL_RFQ_CONTACT_FAX).CellType = New TextCellType
        SCol(Constantes.FPS_COL_RFQ_CONTACT_FAX).Locked = True

        'A_PlaceDansTableau 
        SCol(Constantes.FPS_COL_RFQ_CONTACT_MAIL).HeaderText = ressource.GetString("Header_Mail")
        SCol(Constantes.FPS_COL_RFQ_CONTACT_MAIL).Width = Constantes.FPS_COLWIDTH_MAIL
        SCol(Constantes.FPS_COL_RFQ_CONTACT_MAIL).Visible = Constantes.FPS_COL_RFQ_CONTACT_MAIL_VISIBLE
        SCol(Constantes.FPS_COL_RFQ_CONTACT_MAIL).CellType = New TextCellType
        SCol(Constantes.FPS_COL_RFQ_CONTACT_MAIL).Locked = True

        'A_PlaceDansTableau 
        SCol(Constantes.FPS_COL_RFQ_CONTACT_SITE).HeaderText = ressource.GetString("Header_Site")
        ' Site takes the FPS_COLWIDTH_THIRD width instead of a width constant of its own.
        SCol(Constantes.FPS_COL_RFQ_CONTACT_SITE).Width = Constantes.FPS_COLWIDTH_THIRD
        SCol(Constantes.FPS_COL_RFQ_CONTACT_SITE).Visible = Constantes.FPS_COL_RFQ_CONTACT_SITE_VISIBLE
        SCol(Constantes.FPS_COL_RFQ_CONTACT_SITE).CellType = New TextCellType
        SCol(Constantes.FPS_COL_RFQ_CONTACT_SITE).Locked = True

        'A_PlaceDansTableau 
        SCol(Constantes.FPS_COL_RFQ_CONTACT_FUNCTION).HeaderText = ressource.GetString("Header_Function")
        SCol(Constantes.FPS_COL_RFQ_CONTACT_FUNCTION).Width = Constantes.FPS_COLWIDTH_FUNCTION
        SCol(Constantes.FPS_COL_RFQ_CONTACT_FUNCTION).Visible = Constantes.FPS_COL_RFQ_CONTACT_FUNCTION_VISIBLE
        SCol(Constantes.FPS_COL_RFQ_CONTACT_FUNCTION).CellType = New TextCellType
        SCol(Constantes.FPS_COL_RFQ_CONTACT_FUNCTION).Locked = True

        'A_PlaceDansTableau 
        SCol(Constantes.FPS_COL_RFQ_CONTACT_DEPARTMENT).HeaderText = ressource.GetString("Header_Department")
        SCol(Constantes.FPS_COL_RFQ_CONTACT_DEPARTMENT).Width = Constantes.FPS_COLWIDTH_DEPARTMENT
        SCol(Constantes.FPS_COL_RFQ_CONTACT_DEPARTMENT).Visible = Constantes.FPS_COL_RFQ_CONTACT_DEPARTMENT_VISIBLE
        SCol(Constantes.FPS_COL_RFQ_CONTACT_DEPARTMENT).CellType = New TextCellType
        SCol(Constantes.FPS_COL_RFQ_CONTACT_DEPARTMENT).Locked = True

        'A_PlaceDansTableau 
        SCol(Constantes.FPS_COL_RFQ_CONTACT_DEFAULT).HeaderText = ressource.GetString("Header_Default")
        SCol(Constantes.FPS_COL_RFQ_CONTACT_DEFAULT).Width = Constantes.FPS_COLWIDTH_DEFAULT
        SCol(Constantes.FPS_COL_RFQ_CONTACT_DEFAULT).Visible = Constantes.FPS_COL_RFQ_CONTACT_DEFAULT_VISIBLE
        ' The default flag is the only checkbox and the only unlocked column in the contact grid.
        ' It is therefore the single cell a user can change on a contact row.
        SCol(Constantes.FPS_COL_RFQ_CONTACT_DEFAULT).CellType = New CheckBoxCellType
        SCol(Constantes.FPS_COL_RFQ_CONTACT_DEFAULT).HAlign = CellHorizontalAlignment.Center
        SCol(Constantes.FPS_COL_RFQ_CONTACT_DEFAULT).Locked = False

        ' Eleven definitions, one per contact index constant, fill slots 0 to 10 exactly. This
        ' call adds a trailing True that the comment-sheet call omits, and no skin or row-header
        ' width is set for this grid here.
        InitSpread(FPS_CONTACT, SCol, 0, OperationMode.ExtendedSelect, 18, True)

#End Region

    End Sub
End Class
