' Builds the column layouts of every grid on the customer form: invoicing and delivery addresses,
' contacts, forward agents, quotations, requisitions, categories and invoices. A single local
' array of Module1.SpreadColumn is reused for each grid. It is sized to that grid's column count
' and filled slot by slot from Constantes indices. It is then handed to InitSpread for the main
' grid and, for seven of the eight grids, to InitSpreadFiltre for the matching filter grid. Every
' slot must be filled before those two calls, and the array is reallocated before the next grid's
' columns are written.
Imports SPMTools
Imports TalvoVia
Imports SPM_Core.CalculationModule

Partial Public Class FRM_CUSTOMER
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument

#Region "Init"
    ''' <summary>
    ''' Runs once per grid section, top to bottom, with no branching or loops. The only code after
    ''' an InitSpread call that touches a grid again is the forward agent block, which adjusts
    ''' headers, filter cells and text tips after its two Init calls. Each section's ReDim bound is
    ''' one less than its column count, so every slot is written by that section.
    ''' </summary>
    Private Sub MiseEnFormeSpread()
      '---------------------------- invoicing address-------------------------------------------------
      Dim DtsCol(8) As Module1.SpreadColumn
      ' The bound 8 above gives indices 0 to 8, which is nine slots for the nine invoicing columns
      ' set below. Adding a tenth column needs the bound raised to 9, or the new assignment throws
      ' IndexOutOfRangeException. The index column is hidden by a literal False rather than a
      ' Constantes visibility flag, so no configuration can show it, and its header stays an
      ' untranslated literal. Its Champs is the empty string, unlike the named columns below.
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICING_INDEX).HeaderText = "INDEX"
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICING_INDEX).Width = Constantes.FPS_COLWIDTH_ID
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICING_INDEX).Visible = False
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICING_INDEX).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICING_INDEX).Champs = ""

      ' Visible columns take their header from the resource manager by key and their visibility
      ' from a Constantes flag. Showing or hiding a column is therefore changed in Constantes, not
      ' here. The name column uses the THIRD width constant, which the delivery name and contact
      ' site columns also use.
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICING_NAME).HeaderText = Module1.ressource.GetString("Header_Name")
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICING_NAME).Width = Constantes.FPS_COLWIDTH_THIRD
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICING_NAME).Visible = Constantes.FPS_COL_CUSTOMER_INVOICING_NAME_VISIBLE
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICING_NAME).CellType = New FarPoint.Win.Spread.CellType.TextCellType
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICING_NAME).Champs = "NOM"
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICING_NAME).Locked = True

      ' Phone, fax and mail are read-only text columns, each with a Champs string that InitSpread
      ' receives along with the rest of the column.
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICING_PHONE).HeaderText = Module1.ressource.GetString("Header_Phone")
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICING_PHONE).Width = Constantes.FPS_COLWIDTH_PHONE
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICING_PHONE).Visible = Constantes.FPS_COL_CUSTOMER_INVOICING_PHONE_VISIBLE
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICING_PHONE).CellType = New FarPoint.Win.Spread.CellType.TextCellType
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICING_PHONE).Champs = "TEL"
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICING_PHONE).Locked = True

      ' Fax reuses the phone width constant, so changing FPS_COLWIDTH_PHONE resizes both columns
      ' here, in the delivery grid and in the contact and forward agent grids.
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICING_FAX).HeaderText = Module1.ressource.GetString("Header_Fax")
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICING_FAX).Width = Constantes.FPS_COLWIDTH_PHONE
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICING_FAX).Visible = Constantes.FPS_COL_CUSTOMER_INVOICING_FAX_VISIBLE
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICING_FAX).CellType = New FarPoint.Win.Spread.CellType.TextCellType
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICING_FAX).Champs = "FAX"
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICING_FAX).Locked = True

      ' The mail column has its own width constant, shared by all four address-style grids in this
      ' method.
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICING_MAIL).HeaderText = Module1.ressource.GetString("Header_Mail")
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICING_MAIL).Width = Constantes.FPS_COLWIDTH_MAIL
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICING_MAIL).Visible = Constantes.FPS_COL_CUSTOMER_INVOICING_MAIL_VISIBLE
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICING_MAIL).CellType = New FarPoint.Win.Spread.CellType.TextCellType
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICING_MAIL).Champs = "MAIL"
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICING_MAIL).Locked = True

      ' The city column is the last read-only text column of this grid. Every column from name to
      ' city is marked Locked.
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICING_CITY).HeaderText = Module1.ressource.GetString("Header_City")
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICING_CITY).Width = Constantes.FPS_COLWIDTH_CITY
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICING_CITY).Visible = Constantes.FPS_COL_CUSTOMER_INVOICING_CITY_VISIBLE
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICING_CITY).CellType = New FarPoint.Win.Spread.CellType.TextCellType
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICING_CITY).Champs = "VILLE"
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICING_CITY).Locked = True

      ' The default flag is the first column here that is not locked. It uses a checkbox cell
      ' type, centred so the box sits in the middle of its narrow default-width column.
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICING_DEFAULT).HeaderText = Module1.ressource.GetString("Header_Default")
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICING_DEFAULT).Width = Constantes.FPS_COLWIDTH_DEFAULT
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICING_DEFAULT).Visible = Constantes.FPS_COL_CUSTOMER_INVOICING_DEFAULT_VISIBLE
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICING_DEFAULT).CellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICING_DEFAULT).Champs = "DEFAUT"
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICING_DEFAULT).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Center
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICING_DEFAULT).Locked = False

      ' Currency sets only header, width, visibility and lock. No CellType or Champs is assigned,
      ' so those members keep whatever value the freshly allocated element starts with, and
      ' InitSpread receives them as such.
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICING_CURRENCY).HeaderText = Module1.ressource.GetString("Header_Currency")
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICING_CURRENCY).Width = Constantes.FPS_COLWIDTH_CURRENCY
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICING_CURRENCY).Visible = Constantes.FPS_COL_CUSTOMER_INVOICING_CURRENCY_VISIBLE
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICING_CURRENCY).Locked = False

      ' VAT is set up the same way as currency: unlocked, with no cell type or Champs assigned.
      ' The three columns default, currency and VAT are the only unlocked ones in this grid.
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICING_VAT).HeaderText = Module1.ressource.GetString("Header_VAT")
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICING_VAT).Width = Constantes.FPS_COLWIDTH_VAT
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICING_VAT).Visible = Constantes.FPS_COL_CUSTOMER_INVOICING_VAT_VISIBLE
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICING_VAT).Locked = False

      ' Must run only after all nine slots are filled, because the whole array is passed at once.
      ' The trailing arguments 0, ExtendedSelect, 18 and True are identical for all eight grids in
      ' this method, so a change meant for one grid belongs in that grid's call only.
      InitSpread(FPS_INVOICING_ADDRESS, DtsCol, 0, FarPoint.Win.Spread.OperationMode.ExtendedSelect, 18, True)
      ' The filter grid is built from the same array as the main grid, so both grids get the same
      ' column order, widths and visibility flags.
      InitSpreadFiltre(FPS_INVOICING_ADDRESS_FILTRE, DtsCol)

      '------------------------------ delivery address---------------------------------------------------------
      ReDim DtsCol(8)
      ' The ReDim above has no Preserve, so it allocates a new nine-slot array. No header, width,
      ' lock or cell type from the invoicing grid carries into the delivery grid. The delivery
      ' layout mirrors invoicing slot for slot, but through its own DELIVERY constants.
      DtsCol(Constantes.FPS_COL_CUSTOMER_DELIVERY_INDEX).HeaderText = "INDEX"
      DtsCol(Constantes.FPS_COL_CUSTOMER_DELIVERY_INDEX).Width = Constantes.FPS_COLWIDTH_ID
      DtsCol(Constantes.FPS_COL_CUSTOMER_DELIVERY_INDEX).Visible = False
      DtsCol(Constantes.FPS_COL_CUSTOMER_DELIVERY_INDEX).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
      DtsCol(Constantes.FPS_COL_CUSTOMER_DELIVERY_INDEX).Champs = ""

      ' Same header key, width constant, cell type and Champs "NOM" as the invoicing name column;
      ' visibility comes from the DELIVERY flag.
      DtsCol(Constantes.FPS_COL_CUSTOMER_DELIVERY_NAME).HeaderText = Module1.ressource.GetString("Header_Name")
      DtsCol(Constantes.FPS_COL_CUSTOMER_DELIVERY_NAME).Width = Constantes.FPS_COLWIDTH_THIRD
      DtsCol(Constantes.FPS_COL_CUSTOMER_DELIVERY_NAME).Visible = Constantes.FPS_COL_CUSTOMER_DELIVERY_NAME_VISIBLE
      DtsCol(Constantes.FPS_COL_CUSTOMER_DELIVERY_NAME).CellType = New FarPoint.Win.Spread.CellType.TextCellType
      DtsCol(Constantes.FPS_COL_CUSTOMER_DELIVERY_NAME).Champs = "NOM"
      DtsCol(Constantes.FPS_COL_CUSTOMER_DELIVERY_NAME).Locked = True

      ' The delivery phone, fax, mail and city columns below repeat the invoicing settings. A
      ' change to one grid's column must be copied to the other by hand if both should stay alike.
      DtsCol(Constantes.FPS_COL_CUSTOMER_DELIVERY_PHONE).HeaderText = Module1.ressource.GetString("Header_Phone")
      DtsCol(Constantes.FPS_COL_CUSTOMER_DELIVERY_PHONE).Width = Constantes.FPS_COLWIDTH_PHONE
      DtsCol(Constantes.FPS_COL_CUSTOMER_DELIVERY_PHONE).Visible = Constantes.FPS_COL_CUSTOMER_DELIVERY_PHONE_VISIBLE
      DtsCol(Constantes.FPS_COL_CUSTOMER_DELIVERY_PHONE).CellType = New FarPoint.Win.Spread.CellType.TextCellType
      DtsCol(Constantes.FPS_COL_CUSTOMER_DELIVERY_PHONE).Champs = "TEL"
      DtsCol(Constantes.FPS_COL_CUSTOMER_DELIVERY_PHONE).Locked = True

      ' Fax again borrows the phone width constant.
      DtsCol(Constantes.FPS_COL_CUSTOMER_DELIVERY_FAX).HeaderText = Module1.ressource.GetString("Header_Fax")
      DtsCol(Constantes.FPS_COL_CUSTOMER_DELIVERY_FAX).Width = Constantes.FPS_COLWIDTH_PHONE
      DtsCol(Constantes.FPS_COL_CUSTOMER_DELIVERY_FAX).Visible = Constantes.FPS_COL_CUSTOMER_DELIVERY_FAX_VISIBLE
      DtsCol(Constantes.FPS_COL_CUSTOMER_DELIVERY_FAX).CellType = New FarPoint.Win.Spread.CellType.TextCellType
      DtsCol(Constantes.FPS_COL_CUSTOMER_DELIVERY_FAX).Champs = "FAX"
      DtsCol(Constantes.FPS_COL_CUSTOMER_DELIVERY_FAX).Locked = True

      ' Read-only mail column with Champs "MAIL", matching its invoicing counterpart.
      DtsCol(Constantes.FPS_COL_CUSTOMER_DELIVERY_MAIL).HeaderText = Module1.ressource.GetString("Header_Mail")
      DtsCol(Constantes.FPS_COL_CUSTOMER_DELIVERY_MAIL).Width = Constantes.FPS_COLWIDTH_MAIL
      DtsCol(Constantes.FPS_COL_CUSTOMER_DELIVERY_MAIL).Visible = Constantes.FPS_COL_CUSTOMER_DELIVERY_MAIL_VISIBLE
      DtsCol(Constantes.FPS_COL_CUSTOMER_DELIVERY_MAIL).CellType = New FarPoint.Win.Spread.CellType.TextCellType
      DtsCol(Constantes.FPS_COL_CUSTOMER_DELIVERY_MAIL).Champs = "MAIL"
      DtsCol(Constantes.FPS_COL_CUSTOMER_DELIVERY_MAIL).Locked = True

      ' City is the last locked text column in the delivery grid.
      DtsCol(Constantes.FPS_COL_CUSTOMER_DELIVERY_CITY).HeaderText = Module1.ressource.GetString("Header_City")
      DtsCol(Constantes.FPS_COL_CUSTOMER_DELIVERY_CITY).Width = Constantes.FPS_COLWIDTH_CITY
      DtsCol(Constantes.FPS_COL_CUSTOMER_DELIVERY_CITY).Visible = Constantes.FPS_COL_CUSTOMER_DELIVERY_CITY_VISIBLE
      DtsCol(Constantes.FPS_COL_CUSTOMER_DELIVERY_CITY).CellType = New FarPoint.Win.Spread.CellType.TextCellType
      DtsCol(Constantes.FPS_COL_CUSTOMER_DELIVERY_CITY).Champs = "VILLE"
      DtsCol(Constantes.FPS_COL_CUSTOMER_DELIVERY_CITY).Locked = True

      ' Unlocked, centred checkbox, as in the invoicing grid.
      DtsCol(Constantes.FPS_COL_CUSTOMER_DELIVERY_DEFAULT).HeaderText = Module1.ressource.GetString("Header_Default")
      DtsCol(Constantes.FPS_COL_CUSTOMER_DELIVERY_DEFAULT).Width = Constantes.FPS_COLWIDTH_DEFAULT
      DtsCol(Constantes.FPS_COL_CUSTOMER_DELIVERY_DEFAULT).Visible = Constantes.FPS_COL_CUSTOMER_DELIVERY_DEFAULT_VISIBLE
      DtsCol(Constantes.FPS_COL_CUSTOMER_DELIVERY_DEFAULT).CellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType
      DtsCol(Constantes.FPS_COL_CUSTOMER_DELIVERY_DEFAULT).Champs = "DEFAUT"
      DtsCol(Constantes.FPS_COL_CUSTOMER_DELIVERY_DEFAULT).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Center
      DtsCol(Constantes.FPS_COL_CUSTOMER_DELIVERY_DEFAULT).Locked = False

      ' As with invoicing, currency gets no cell type or Champs here and is left unlocked.
      DtsCol(Constantes.FPS_COL_CUSTOMER_DELIVERY_CURRENCY).HeaderText = Module1.ressource.GetString("Header_Currency")
      DtsCol(Constantes.FPS_COL_CUSTOMER_DELIVERY_CURRENCY).Width = Constantes.FPS_COLWIDTH_CURRENCY
      DtsCol(Constantes.FPS_COL_CUSTOMER_DELIVERY_CURRENCY).Visible = Constantes.FPS_COL_CUSTOMER_DELIVERY_CURRENCY_VISIBLE
      DtsCol(Constantes.FPS_COL_CUSTOMER_DELIVERY_CURRENCY).Locked = False

      ' VAT, the final slot of the nine, is also unlocked with no cell type or Champs assigned.
      DtsCol(Constantes.FPS_COL_CUSTOMER_DELIVERY_VAT).HeaderText = Module1.ressource.GetString("Header_VAT")
      DtsCol(Constantes.FPS_COL_CUSTOMER_DELIVERY_VAT).Width = Constantes.FPS_COLWIDTH_VAT
      DtsCol(Constantes.FPS_COL_CUSTOMER_DELIVERY_VAT).Visible = Constantes.FPS_COL_CUSTOMER_DELIVERY_VAT_VISIBLE
      DtsCol(Constantes.FPS_COL_CUSTOMER_DELIVERY_VAT).Locked = False

      ' Called with the same trailing arguments as the invoicing grid. Every delivery slot is
      ' already filled at this point.
      InitSpread(FPS_DELIVERY_ADDRESS, DtsCol, 0, FarPoint.Win.Spread.OperationMode.ExtendedSelect, 18, True)
      ' Pairs the delivery filter grid with the same nine-column layout.
      InitSpreadFiltre(FPS_DELIVERY_ADDRESS_FILTRE, DtsCol)

      '---------------------------- customer contact------------------------------------------------
      ReDim DtsCol(10)
      ' ReDim DtsCol(10) gives eleven slots, indices 0 to 10, matching the eleven contact columns
      ' below. No column in this section sets Champs, so every contact column keeps the default
      ' Champs of a new element, including the index column, which the address grids set to "".
      DtsCol(Constantes.FPS_COL_CUSTOMER_CONTACT_INDEX).HeaderText = "INDEX"
      DtsCol(Constantes.FPS_COL_CUSTOMER_CONTACT_INDEX).Width = Constantes.FPS_COLWIDTH_ID
      DtsCol(Constantes.FPS_COL_CUSTOMER_CONTACT_INDEX).Visible = False
      DtsCol(Constantes.FPS_COL_CUSTOMER_CONTACT_INDEX).CellType = New FarPoint.Win.Spread.CellType.NumberCellType

      ' Last name and first name have their own width constants and are locked text columns.
      DtsCol(Constantes.FPS_COL_CUSTOMER_CONTACT_LASTNAME).HeaderText = Module1.ressource.GetString("Header_LastName")
      DtsCol(Constantes.FPS_COL_CUSTOMER_CONTACT_LASTNAME).Width = Constantes.FPS_COLWIDTH_LASTNAME
      DtsCol(Constantes.FPS_COL_CUSTOMER_CONTACT_LASTNAME).Visible = Constantes.FPS_COL_CUSTOMER_CONTACT_LASTNAME_VISIBLE
      DtsCol(Constantes.FPS_COL_CUSTOMER_CONTACT_LASTNAME).CellType = New FarPoint.Win.Spread.CellType.TextCellType
      DtsCol(Constantes.FPS_COL_CUSTOMER_CONTACT_LASTNAME).Locked = True

      ' First name follows last name in the slot order given by Constantes, not by the order of
      ' these statements.
      DtsCol(Constantes.FPS_COL_CUSTOMER_CONTACT_FIRSTNAME).HeaderText = Module1.ressource.GetString("Header_FirstName")
      DtsCol(Constantes.FPS_COL_CUSTOMER_CONTACT_FIRSTNAME).Width = Constantes.FPS_COLWIDTH_FIRSTNAME
      DtsCol(Constantes.FPS_COL_CUSTOMER_CONTACT_FIRSTNAME).Visible = Constantes.FPS_COL_CUSTOMER_CONTACT_FIRSTNAME_VISIBLE
      DtsCol(Constantes.FPS_COL_CUSTOMER_CONTACT_FIRSTNAME).CellType = New FarPoint.Win.Spread.CellType.TextCellType
      DtsCol(Constantes.FPS_COL_CUSTOMER_CONTACT_FIRSTNAME).Locked = True

      ' Phone uses the shared phone width, like the address grids.
      DtsCol(Constantes.FPS_COL_CUSTOMER_CONTACT_PHONE).HeaderText = Module1.ressource.GetString("Header_Phone")
      DtsCol(Constantes.FPS_COL_CUSTOMER_CONTACT_PHONE).Width = Constantes.FPS_COLWIDTH_PHONE
      DtsCol(Constantes.FPS_COL_CUSTOMER_CONTACT_PHONE).Visible = Constantes.FPS_COL_CUSTOMER_CONTACT_PHONE_VISIBLE
      DtsCol(Constantes.FPS_COL_CUSTOMER_CONTACT_PHONE).CellType = New FarPoint.Win.Spread.CellType.TextCellType
      DtsCol(Constantes.FPS_COL_CUSTOMER_CONTACT_PHONE).Locked = True

      ' Mobile exists only in the contact grid and also uses the phone width constant.
      DtsCol(Constantes.FPS_COL_CUSTOMER_CONTACT_MOBILE).HeaderText = Module1.ressource.GetString("Header_Mobile")
      DtsCol(Constantes.FPS_COL_CUSTOMER_CONTACT_MOBILE).Width = Constantes.FPS_COLWIDTH_PHONE
      DtsCol(Constantes.FPS_COL_CUSTOMER_CONTACT_MOBILE).Visible = Constantes.FPS_COL_CUSTOMER_CONTACT_MOBILE_VISIBLE
      DtsCol(Constantes.FPS_COL_CUSTOMER_CONTACT_MOBILE).CellType = New FarPoint.Win.Spread.CellType.TextCellType
      DtsCol(Constantes.FPS_COL_CUSTOMER_CONTACT_MOBILE).Locked = True

      ' Fax is again sized by the phone width. Three contact columns in a row (phone, mobile, fax)
      ' therefore share one width.
      DtsCol(Constantes.FPS_COL_CUSTOMER_CONTACT_FAX).HeaderText = Module1.ressource.GetString("Header_Fax")
      DtsCol(Constantes.FPS_COL_CUSTOMER_CONTACT_FAX).Width = Constantes.FPS_COLWIDTH_PHONE
      DtsCol(Constantes.FPS_COL_CUSTOMER_CONTACT_FAX).Visible = Constantes.FPS_COL_CUSTOMER_CONTACT_FAX_VISIBLE
      DtsCol(Constantes.FPS_COL_CUSTOMER_CONTACT_FAX).CellType = New FarPoint.Win.Spread.CellType.TextCellType
      DtsCol(Constantes.FPS_COL_CUSTOMER_CONTACT_FAX).Locked = True

      ' Mail uses the same width constant as in the address grids.
      DtsCol(Constantes.FPS_COL_CUSTOMER_CONTACT_MAIL).HeaderText = Module1.ressource.GetString("Header_Mail")
      DtsCol(Constantes.FPS_COL_CUSTOMER_CONTACT_MAIL).Width = Constantes.FPS_COLWIDTH_MAIL
      DtsCol(Constantes.FPS_COL_CUSTOMER_CONTACT_MAIL).Visible = Constantes.FPS_COL_CUSTOMER_CONTACT_MAIL_VISIBLE
      DtsCol(Constantes.FPS_COL_CUSTOMER_CONTACT_MAIL).CellType = New FarPoint.Win.Spread.CellType.TextCellType
      DtsCol(Constantes.FPS_COL_CUSTOMER_CONTACT_MAIL).Locked = True

      ' Site is sized with the THIRD width constant used by the name columns of the address grids.
      DtsCol(Constantes.FPS_COL_CUSTOMER_CONTACT_SITE).HeaderText = Module1.ressource.GetString("Header_Site")
      DtsCol(Constantes.FPS_COL_CUSTOMER_CONTACT_SITE).Width = Constantes.FPS_COLWIDTH_THIRD
      DtsCol(Constantes.FPS_COL_CUSTOMER_CONTACT_SITE).Visible = Constantes.FPS_COL_CUSTOMER_CONTACT_SITE_VISIBLE
      DtsCol(Constantes.FPS_COL_CUSTOMER_CONTACT_SITE).CellType = New FarPoint.Win.Spread.CellType.TextCellType
      DtsCol(Constantes.FPS_COL_CUSTOMER_CONTACT_SITE).Locked = True

      ' The only unlocked contact column is this centred checkbox. All ten other contact columns
      ' are either hidden or locked.
      DtsCol(Constantes.FPS_COL_CUSTOMER_CONTACT_DEFAULT).HeaderText = Module1.ressource.GetString("Header_Default")
      DtsCol(Constantes.FPS_COL_CUSTOMER_CONTACT_DEFAULT).Width = Constantes.FPS_COLWIDTH_DEFAULT
      DtsCol(Constantes.FPS_COL_CUSTOMER_CONTACT_DEFAULT).Visible = Constantes.FPS_COL_CUSTOMER_CONTACT_DEFAULT_VISIBLE
      DtsCol(Constantes.FPS_COL_CUSTOMER_CONTACT_DEFAULT).CellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType
      DtsCol(Constantes.FPS_COL_CUSTOMER_CONTACT_DEFAULT).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Center
      DtsCol(Constantes.FPS_COL_CUSTOMER_CONTACT_DEFAULT).Locked = False

      ' Function and department are locked text columns with their own width constants.
      DtsCol(Constantes.FPS_COL_CUSTOMER_CONTACT_FUNCTION).HeaderText = Module1.ressource.GetString("Header_Function")
      DtsCol(Constantes.FPS_COL_CUSTOMER_CONTACT_FUNCTION).Width = Constantes.FPS_COLWIDTH_FUNCTION
      DtsCol(Constantes.FPS_COL_CUSTOMER_CONTACT_FUNCTION).Visible = Constantes.FPS_COL_CUSTOMER_CONTACT_FUNCTION_VISIBLE
      DtsCol(Constantes.FPS_COL_CUSTOMER_CONTACT_FUNCTION).CellType = New FarPoint.Win.Spread.CellType.TextCellType
      DtsCol(Constantes.FPS_COL_CUSTOMER_CONTACT_FUNCTION).Locked = True

      ' Department fills the last contact slot. Leaving any of the eleven slots unwritten would
      ' pass a default element to InitSpread.
      DtsCol(Constantes.FPS_COL_CUSTOMER_CONTACT_DEPARTMENT).HeaderText = Module1.ressource.GetString("Header_Department")
      DtsCol(Constantes.FPS_COL_CUSTOMER_CONTACT_DEPARTMENT).Width = Constantes.FPS_COLWIDTH_DEPARTMENT
      DtsCol(Constantes.FPS_COL_CUSTOMER_CONTACT_DEPARTMENT).Visible = Constantes.FPS_COL_CUSTOMER_CONTACT_DEPARTMENT_VISIBLE
      DtsCol(Constantes.FPS_COL_CUSTOMER_CONTACT_DEPARTMENT).CellType = New FarPoint.Win.Spread.CellType.TextCellType
      DtsCol(Constantes.FPS_COL_CUSTOMER_CONTACT_DEPARTMENT).Locked = True

      ' All eleven contact slots are set before this call.
      InitSpread(FPS_CONTACT, DtsCol, 0, FarPoint.Win.Spread.OperationMode.ExtendedSelect, 18, True)
      ' The contact filter grid is built from the same eleven-column array.
      InitSpreadFiltre(FPS_CONTACT_FILTRE, DtsCol)

      '---------------------------- forward agent------------------------------------------------
      ReDim DtsCol(9)
      ' ReDim DtsCol(9) gives ten slots for the ten forward agent columns. As in the contact grid,
      ' no forward agent column sets Champs.
      DtsCol(Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_INDEX).HeaderText = "INDEX"
      DtsCol(Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_INDEX).Width = Constantes.FPS_COLWIDTH_ID
      DtsCol(Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_INDEX).Visible = False
      DtsCol(Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_INDEX).CellType = New FarPoint.Win.Spread.CellType.NumberCellType

      ' A second hidden numeric column, hidden by a literal False like the index column and with
      ' an untranslated header.
      DtsCol(Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_IDFORWARDAGENT).HeaderText = "IDFORWARDAGENT"
      DtsCol(Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_IDFORWARDAGENT).Width = Constantes.FPS_COLWIDTH_ID
      DtsCol(Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_IDFORWARDAGENT).Visible = False
      DtsCol(Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_IDFORWARDAGENT).CellType = New FarPoint.Win.Spread.CellType.NumberCellType

      ' Name through city follow the same locked-text pattern as the address grids.
      DtsCol(Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_NAME).HeaderText = Module1.ressource.GetString("Header_Name")
      DtsCol(Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_NAME).Width = Constantes.FPS_COLWIDTH_THIRD
      DtsCol(Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_NAME).Visible = Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_NAME_VISIBLE
      DtsCol(Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_NAME).CellType = New FarPoint.Win.Spread.CellType.TextCellType
      DtsCol(Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_NAME).Locked = True

      ' Phone width shared with the other grids.
      DtsCol(Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_PHONE).HeaderText = Module1.ressource.GetString("Header_Phone")
      DtsCol(Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_PHONE).Width = Constantes.FPS_COLWIDTH_PHONE
      DtsCol(Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_PHONE).Visible = Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_PHONE_VISIBLE
      DtsCol(Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_PHONE).CellType = New FarPoint.Win.Spread.CellType.TextCellType
      DtsCol(Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_PHONE).Locked = True

      ' Fax again uses the phone width constant.
      DtsCol(Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_FAX).HeaderText = Module1.ressource.GetString("Header_Fax")
      DtsCol(Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_FAX).Width = Constantes.FPS_COLWIDTH_PHONE
      DtsCol(Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_FAX).Visible = Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_FAX_VISIBLE
      DtsCol(Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_FAX).CellType = New FarPoint.Win.Spread.CellType.TextCellType
      DtsCol(Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_FAX).Locked = True

      ' Locked mail text column.
      DtsCol(Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_MAIL).HeaderText = Module1.ressource.GetString("Header_Mail")
      DtsCol(Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_MAIL).Width = Constantes.FPS_COLWIDTH_MAIL
      DtsCol(Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_MAIL).Visible = Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_MAIL_VISIBLE
      DtsCol(Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_MAIL).CellType = New FarPoint.Win.Spread.CellType.TextCellType
      DtsCol(Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_MAIL).Locked = True

      ' Locked city text column.
      DtsCol(Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_CITY).HeaderText = Module1.ressource.GetString("Header_City")
      DtsCol(Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_CITY).Width = Constantes.FPS_COLWIDTH_CITY
      DtsCol(Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_CITY).Visible = Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_CITY_VISIBLE
      DtsCol(Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_CITY).CellType = New FarPoint.Win.Spread.CellType.TextCellType
      DtsCol(Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_CITY).Locked = True

      ' The account column uses GeneralCellType rather than text and is right-aligned. It is
      ' locked, so its value sits beside the button column that follows.
      DtsCol(Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_ACCOUNT).HeaderText = Module1.ressource.GetString("Header_Account")
      DtsCol(Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_ACCOUNT).Width = Constantes.FPS_COLWIDTH_ACCOUNT
      DtsCol(Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_ACCOUNT).Visible = Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_ACCOUNT_VISIBLE
      DtsCol(Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_ACCOUNT).CellType = New FarPoint.Win.Spread.CellType.GeneralCellType
      DtsCol(Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_ACCOUNT).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
      DtsCol(Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_ACCOUNT).Locked = True

      ' One ButtonCellType instance is created and assigned to the account button column. Its
      ' caption is three dots.
      Dim TypeCellButton As New FarPoint.Win.Spread.CellType.ButtonCellType
      TypeCellButton.Text = "..."
      DtsCol(Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_ACCOUNT_BUTTON).HeaderText = ""
      DtsCol(Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_ACCOUNT_BUTTON).Width = Constantes.FPS_COLWIDTH_BUTTON
      ' The button column's visibility reads the ACCOUNT flag, not a flag of its own. The button
      ' therefore shows or hides together with the account column. Its header text is empty.
      DtsCol(Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_ACCOUNT_BUTTON).Visible = Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_ACCOUNT_VISIBLE
      DtsCol(Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_ACCOUNT_BUTTON).CellType = TypeCellButton
      DtsCol(Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_ACCOUNT_BUTTON).Locked = False

      ' The default checkbox is unlocked and centred, as in the other grids. Together with the
      ' account button, these are the only two unlocked forward agent columns.
      DtsCol(Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_DEFAULT).HeaderText = Module1.ressource.GetString("Header_Default")
      DtsCol(Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_DEFAULT).Width = Constantes.FPS_COLWIDTH_DEFAULT
      DtsCol(Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_DEFAULT).Visible = Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_DEFAULT_VISIBLE
      DtsCol(Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_DEFAULT).CellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType
      DtsCol(Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_DEFAULT).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Center
      DtsCol(Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_DEFAULT).Locked = False

      ' These are the same Init calls as the other grids. The forward agent grid is the only one
      ' adjusted further after them, in the lines that follow.
      InitSpread(FPS_FORWARDAGENT, DtsCol, 0, FarPoint.Win.Spread.OperationMode.ExtendedSelect, 18, True)
      InitSpreadFiltre(FPS_FORWARDAGENT_FILTRE, DtsCol)

      ' Only the forward agent grid gets floating text tips; no other grid in this method sets
      ' TextTipPolicy.
      FPS_FORWARDAGENT.TextTipPolicy = FarPoint.Win.Spread.TextTipPolicy.Floating
      ' The header cell of the account column spans two columns, covering the account column and
      ' the one after it. This merges the header across the account value and its neighbour, whose
      ' own header text is empty.
      FPS_FORWARDAGENT_Sheet1.ColumnHeader.Cells(0, Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_ACCOUNT).ColumnSpan = 2
      ' Row 0 of the filter sheet gets the same two-column span at the account index, so the
      ' filter row lines up with the merged header above.
      FPS_FORWARDAGENT_FILTRE_Sheet1.Cells(0, Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_ACCOUNT).ColumnSpan = 2
      ' Locks the account column of the filter sheet, set after InitSpreadFiltre has built that
      ' sheet from the array.
      FPS_FORWARDAGENT_FILTRE_Sheet1.Columns(Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_ACCOUNT).Locked = True

      ''---------------------------- customer quotation------------------------------------------------
      ReDim DtsCol(9)
      ' ReDim DtsCol(9) gives ten slots for the ten quotation columns. Unlike the index columns of
      ' the address grids, both hidden ID columns here have a non-empty Champs.
      DtsCol(Constantes.FPS_COL_CUSTOMER_QUOTATION_IDQUOTATION).HeaderText = "IDQUOTATION"
      DtsCol(Constantes.FPS_COL_CUSTOMER_QUOTATION_IDQUOTATION).Width = Constantes.FPS_COLWIDTH_ID
      DtsCol(Constantes.FPS_COL_CUSTOMER_QUOTATION_IDQUOTATION).Visible = False
      DtsCol(Constantes.FPS_COL_CUSTOMER_QUOTATION_IDQUOTATION).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
      DtsCol(Constantes.FPS_COL_CUSTOMER_QUOTATION_IDQUOTATION).Champs = "IDDEVISCLIENT"

      ' The status ID is hidden by a literal False and carries its own Champs, separate from the
      ' visible status text column.
      DtsCol(Constantes.FPS_COL_CUSTOMER_QUOTATION_IDSTATUS).HeaderText = "IDSTATUS"
      DtsCol(Constantes.FPS_COL_CUSTOMER_QUOTATION_IDSTATUS).Width = Constantes.FPS_COLWIDTH_ID
      DtsCol(Constantes.FPS_COL_CUSTOMER_QUOTATION_IDSTATUS).Visible = False
      DtsCol(Constantes.FPS_COL_CUSTOMER_QUOTATION_IDSTATUS).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
      DtsCol(Constantes.FPS_COL_CUSTOMER_QUOTATION_IDSTATUS).Champs = "IDSTATUT"

      ' The number column uses the NUMDOC width, shared with the customer reference and order
      ' number columns.
      DtsCol(Constantes.FPS_COL_CUSTOMER_QUOTATION_NUMBER).HeaderText = Module1.ressource.GetString("Header_Number")
      DtsCol(Constantes.FPS_COL_CUSTOMER_QUOTATION_NUMBER).Width = Constantes.FPS_COLWIDTH_NUMDOC
      DtsCol(Constantes.FPS_COL_CUSTOMER_QUOTATION_NUMBER).Visible = Constantes.FPS_COL_CUSTOMER_QUOTATION_NUMBER_VISIBLE
      DtsCol(Constantes.FPS_COL_CUSTOMER_QUOTATION_NUMBER).CellType = New FarPoint.Win.Spread.CellType.TextCellType
      DtsCol(Constantes.FPS_COL_CUSTOMER_QUOTATION_NUMBER).Champs = "NUMDOC"
      DtsCol(Constantes.FPS_COL_CUSTOMER_QUOTATION_NUMBER).Locked = True

      ' The customer reference column is a locked text column of the same width as the number
      ' column.
      DtsCol(Constantes.FPS_COL_CUSTOMER_QUOTATION_CUSTOMERREF).HeaderText = Module1.ressource.GetString("Header_CustomerRef")
      DtsCol(Constantes.FPS_COL_CUSTOMER_QUOTATION_CUSTOMERREF).Width = Constantes.FPS_COLWIDTH_NUMDOC
      DtsCol(Constantes.FPS_COL_CUSTOMER_QUOTATION_CUSTOMERREF).Visible = Constantes.FPS_COL_CUSTOMER_QUOTATION_CUSTOMERREF_VISIBLE
      DtsCol(Constantes.FPS_COL_CUSTOMER_QUOTATION_CUSTOMERREF).CellType = New FarPoint.Win.Spread.CellType.TextCellType
      DtsCol(Constantes.FPS_COL_CUSTOMER_QUOTATION_CUSTOMERREF).Champs = "REFCLIENT"
      DtsCol(Constantes.FPS_COL_CUSTOMER_QUOTATION_CUSTOMERREF).Locked = True

      ' The date column takes the DateTimeCell cell type instead of creating a new one here. The
      ' requisition and invoice date columns use it too.
      DtsCol(Constantes.FPS_COL_CUSTOMER_QUOTATION_DATE).HeaderText = Module1.ressource.GetString("Header_Date")
      DtsCol(Constantes.FPS_COL_CUSTOMER_QUOTATION_DATE).Width = Constantes.FPS_COLWIDTH_DATE
      DtsCol(Constantes.FPS_COL_CUSTOMER_QUOTATION_DATE).Visible = Constantes.FPS_COL_CUSTOMER_QUOTATION_DATE_VISIBLE
      DtsCol(Constantes.FPS_COL_CUSTOMER_QUOTATION_DATE).CellType = DateTimeCell
      DtsCol(Constantes.FPS_COL_CUSTOMER_QUOTATION_DATE).Champs = "DATEDEVIS"
      DtsCol(Constantes.FPS_COL_CUSTOMER_QUOTATION_DATE).Locked = True

      ' The amount column takes PriceCell instead of a new cell type, as do the requisition and
      ' invoice amount columns.
      DtsCol(Constantes.FPS_COL_CUSTOMER_QUOTATION_AMOUNT).HeaderText = Module1.ressource.GetString("Header_Amount")
      DtsCol(Constantes.FPS_COL_CUSTOMER_QUOTATION_AMOUNT).Width = Constantes.FPS_COLWIDTH_PRICE
      DtsCol(Constantes.FPS_COL_CUSTOMER_QUOTATION_AMOUNT).Visible = Constantes.FPS_COL_CUSTOMER_QUOTATION_AMOUNT_VISIBLE
      DtsCol(Constantes.FPS_COL_CUSTOMER_QUOTATION_AMOUNT).CellType = PriceCell
      DtsCol(Constantes.FPS_COL_CUSTOMER_QUOTATION_AMOUNT).Champs = "MONTANT"
      DtsCol(Constantes.FPS_COL_CUSTOMER_QUOTATION_AMOUNT).Locked = True

      ' Unlike the address grids, currency here is a locked text column with Champs set.
      DtsCol(Constantes.FPS_COL_CUSTOMER_QUOTATION_CURRENCY).HeaderText = Module1.ressource.GetString("Header_Currency")
      DtsCol(Constantes.FPS_COL_CUSTOMER_QUOTATION_CURRENCY).Width = Constantes.FPS_COLWIDTH_CURRENCY
      DtsCol(Constantes.FPS_COL_CUSTOMER_QUOTATION_CURRENCY).Visible = Constantes.FPS_COL_CUSTOMER_QUOTATION_CURRENCY_VISIBLE
      DtsCol(Constantes.FPS_COL_CUSTOMER_QUOTATION_CURRENCY).CellType = New FarPoint.Win.Spread.CellType.TextCellType
      DtsCol(Constantes.FPS_COL_CUSTOMER_QUOTATION_CURRENCY).Champs = "DEVISE"
      DtsCol(Constantes.FPS_COL_CUSTOMER_QUOTATION_CURRENCY).Locked = True

      ' Priority level has its own width constant and is locked.
      DtsCol(Constantes.FPS_COL_CUSTOMER_QUOTATION_PRIORITYLEVEL).HeaderText = Module1.ressource.GetString("Header_PriorityLevel")
      DtsCol(Constantes.FPS_COL_CUSTOMER_QUOTATION_PRIORITYLEVEL).Width = Constantes.FPS_COLWIDTH_PRIORITY
      DtsCol(Constantes.FPS_COL_CUSTOMER_QUOTATION_PRIORITYLEVEL).Visible = Constantes.FPS_COL_CUSTOMER_QUOTATION_PRIORITYLEVEL_VISIBLE
      DtsCol(Constantes.FPS_COL_CUSTOMER_QUOTATION_PRIORITYLEVEL).CellType = New FarPoint.Win.Spread.CellType.TextCellType
      DtsCol(Constantes.FPS_COL_CUSTOMER_QUOTATION_PRIORITYLEVEL).Champs = "CRITICITE"
      DtsCol(Constantes.FPS_COL_CUSTOMER_QUOTATION_PRIORITYLEVEL).Locked = True

      ' Status is shown as text, alongside the hidden numeric status ID in its own slot.
      DtsCol(Constantes.FPS_COL_CUSTOMER_QUOTATION_STATUS).HeaderText = Module1.ressource.GetString("Header_Status")
      DtsCol(Constantes.FPS_COL_CUSTOMER_QUOTATION_STATUS).Width = Constantes.FPS_COLWIDTH_STATUS
      DtsCol(Constantes.FPS_COL_CUSTOMER_QUOTATION_STATUS).Visible = Constantes.FPS_COL_CUSTOMER_QUOTATION_STATUS_VISIBLE
      DtsCol(Constantes.FPS_COL_CUSTOMER_QUOTATION_STATUS).CellType = New FarPoint.Win.Spread.CellType.TextCellType
      DtsCol(Constantes.FPS_COL_CUSTOMER_QUOTATION_STATUS).Champs = "STATUT"
      DtsCol(Constantes.FPS_COL_CUSTOMER_QUOTATION_STATUS).Locked = True

      ' Order number fills the tenth and last slot; it exists only in the quotation grid.
      DtsCol(Constantes.FPS_COL_CUSTOMER_QUOTATION_ORDER_NUMBER).HeaderText = Module1.ressource.GetString("Header_OrderNumber")
      DtsCol(Constantes.FPS_COL_CUSTOMER_QUOTATION_ORDER_NUMBER).Width = Constantes.FPS_COLWIDTH_NUMDOC
      DtsCol(Constantes.FPS_COL_CUSTOMER_QUOTATION_ORDER_NUMBER).Visible = Constantes.FPS_COL_CUSTOMER_QUOTATION_ORDER_NUMBER_VISIBLE
      DtsCol(Constantes.FPS_COL_CUSTOMER_QUOTATION_ORDER_NUMBER).CellType = New FarPoint.Win.Spread.CellType.TextCellType
      DtsCol(Constantes.FPS_COL_CUSTOMER_QUOTATION_ORDER_NUMBER).Champs = "CMDCLIENT"
      DtsCol(Constantes.FPS_COL_CUSTOMER_QUOTATION_ORDER_NUMBER).Locked = True

      ' Every quotation column except the two hidden IDs is locked, and no column is left
      ' unlocked.
      InitSpread(FPS_QUOTATION, DtsCol, 0, FarPoint.Win.Spread.OperationMode.ExtendedSelect, 18, True)
      ' The quotation filter grid is built from the same ten-column array.
      InitSpreadFiltre(FPS_QUOTATION_FILTRE, DtsCol)

      '---------------------------- customer requisition------------------------------------------------
      ReDim DtsCol(8)
      ' ReDim DtsCol(8) gives nine slots. The requisition layout is the quotation layout without
      ' the order number column, using REQUISITION constants and its own Champs strings for the ID
      ' and date.
      DtsCol(Constantes.FPS_COL_CUSTOMER_REQUISITION_IDREQUISITION).HeaderText = "IDREQUISITION"
      DtsCol(Constantes.FPS_COL_CUSTOMER_REQUISITION_IDREQUISITION).Width = Constantes.FPS_COLWIDTH_ID
      DtsCol(Constantes.FPS_COL_CUSTOMER_REQUISITION_IDREQUISITION).Visible = False
      DtsCol(Constantes.FPS_COL_CUSTOMER_REQUISITION_IDREQUISITION).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
      DtsCol(Constantes.FPS_COL_CUSTOMER_REQUISITION_IDREQUISITION).Champs = "IDCMDCLIENT"

      ' Hidden status ID with Champs set, as in the quotation grid.
      DtsCol(Constantes.FPS_COL_CUSTOMER_REQUISITION_IDSTATUS).HeaderText = "IDSTATUS"
      DtsCol(Constantes.FPS_COL_CUSTOMER_REQUISITION_IDSTATUS).Width = Constantes.FPS_COLWIDTH_ID
      DtsCol(Constantes.FPS_COL_CUSTOMER_REQUISITION_IDSTATUS).Visible = False
      DtsCol(Constantes.FPS_COL_CUSTOMER_REQUISITION_IDSTATUS).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
      DtsCol(Constantes.FPS_COL_CUSTOMER_REQUISITION_IDSTATUS).Champs = "IDSTATUT"

      ' The number and customer reference columns share the NUMDOC width.
      DtsCol(Constantes.FPS_COL_CUSTOMER_REQUISITION_NUMBER).HeaderText = Module1.ressource.GetString("Header_Number")
      DtsCol(Constantes.FPS_COL_CUSTOMER_REQUISITION_NUMBER).Width = Constantes.FPS_COLWIDTH_NUMDOC
      DtsCol(Constantes.FPS_COL_CUSTOMER_REQUISITION_NUMBER).Visible = Constantes.FPS_COL_CUSTOMER_REQUISITION_NUMBER_VISIBLE
      DtsCol(Constantes.FPS_COL_CUSTOMER_REQUISITION_NUMBER).CellType = New FarPoint.Win.Spread.CellType.TextCellType
      DtsCol(Constantes.FPS_COL_CUSTOMER_REQUISITION_NUMBER).Champs = "NUMDOC"
      DtsCol(Constantes.FPS_COL_CUSTOMER_REQUISITION_NUMBER).Locked = True

      ' Locked text column sized like the number column.
      DtsCol(Constantes.FPS_COL_CUSTOMER_REQUISITION_CUSTOMERREF).HeaderText = Module1.ressource.GetString("Header_CustomerRef")
      DtsCol(Constantes.FPS_COL_CUSTOMER_REQUISITION_CUSTOMERREF).Width = Constantes.FPS_COLWIDTH_NUMDOC
      DtsCol(Constantes.FPS_COL_CUSTOMER_REQUISITION_CUSTOMERREF).Visible = Constantes.FPS_COL_CUSTOMER_REQUISITION_CUSTOMERREF_VISIBLE
      DtsCol(Constantes.FPS_COL_CUSTOMER_REQUISITION_CUSTOMERREF).CellType = New FarPoint.Win.Spread.CellType.TextCellType
      DtsCol(Constantes.FPS_COL_CUSTOMER_REQUISITION_CUSTOMERREF).Champs = "REFCLIENT"
      DtsCol(Constantes.FPS_COL_CUSTOMER_REQUISITION_CUSTOMERREF).Locked = True

      ' Uses DateTimeCell, as in the quotation grid, with a different Champs string.
      DtsCol(Constantes.FPS_COL_CUSTOMER_REQUISITION_DATE).HeaderText = Module1.ressource.GetString("Header_Date")
      DtsCol(Constantes.FPS_COL_CUSTOMER_REQUISITION_DATE).Width = Constantes.FPS_COLWIDTH_DATE
      DtsCol(Constantes.FPS_COL_CUSTOMER_REQUISITION_DATE).Visible = Constantes.FPS_COL_CUSTOMER_REQUISITION_DATE_VISIBLE
      DtsCol(Constantes.FPS_COL_CUSTOMER_REQUISITION_DATE).CellType = DateTimeCell
      DtsCol(Constantes.FPS_COL_CUSTOMER_REQUISITION_DATE).Champs = "DATECMD"
      DtsCol(Constantes.FPS_COL_CUSTOMER_REQUISITION_DATE).Locked = True

      ' Uses PriceCell, as in the quotation grid.
      DtsCol(Constantes.FPS_COL_CUSTOMER_REQUISITION_AMOUNT).HeaderText = Module1.ressource.GetString("Header_Amount")
      DtsCol(Constantes.FPS_COL_CUSTOMER_REQUISITION_AMOUNT).Width = Constantes.FPS_COLWIDTH_PRICE
      DtsCol(Constantes.FPS_COL_CUSTOMER_REQUISITION_AMOUNT).Visible = Constantes.FPS_COL_CUSTOMER_REQUISITION_AMOUNT_VISIBLE
      DtsCol(Constantes.FPS_COL_CUSTOMER_REQUISITION_AMOUNT).CellType = PriceCell
      DtsCol(Constantes.FPS_COL_CUSTOMER_REQUISITION_AMOUNT).Champs = "MONTANT"
      DtsCol(Constantes.FPS_COL_CUSTOMER_REQUISITION_AMOUNT).Locked = True

      ' Locked currency text column with Champs set.
      DtsCol(Constantes.FPS_COL_CUSTOMER_REQUISITION_CURRENCY).HeaderText = Module1.ressource.GetString("Header_Currency")
      DtsCol(Constantes.FPS_COL_CUSTOMER_REQUISITION_CURRENCY).Width = Constantes.FPS_COLWIDTH_CURRENCY
      DtsCol(Constantes.FPS_COL_CUSTOMER_REQUISITION_CURRENCY).Visible = Constantes.FPS_COL_CUSTOMER_REQUISITION_CURRENCY_VISIBLE
      DtsCol(Constantes.FPS_COL_CUSTOMER_REQUISITION_CURRENCY).CellType = New FarPoint.Win.Spread.CellType.TextCellType
      DtsCol(Constantes.FPS_COL_CUSTOMER_REQUISITION_CURRENCY).Champs = "DEVISE"
      DtsCol(Constantes.FPS_COL_CUSTOMER_REQUISITION_CURRENCY).Locked = True

      ' Priority level, sized by the priority width constant.
      DtsCol(Constantes.FPS_COL_CUSTOMER_REQUISITION_PRIORITYLEVEL).HeaderText = Module1.ressource.GetString("Header_PriorityLevel")
      DtsCol(Constantes.FPS_COL_CUSTOMER_REQUISITION_PRIORITYLEVEL).Width = Constantes.FPS_COLWIDTH_PRIORITY
      DtsCol(Constantes.FPS_COL_CUSTOMER_REQUISITION_PRIORITYLEVEL).Visible = Constantes.FPS_COL_CUSTOMER_REQUISITION_PRIORITYLEVEL_VISIBLE
      DtsCol(Constantes.FPS_COL_CUSTOMER_REQUISITION_PRIORITYLEVEL).CellType = New FarPoint.Win.Spread.CellType.TextCellType
      DtsCol(Constantes.FPS_COL_CUSTOMER_REQUISITION_PRIORITYLEVEL).Champs = "CRITICITE"
      DtsCol(Constantes.FPS_COL_CUSTOMER_REQUISITION_PRIORITYLEVEL).Locked = True

      ' Status fills the ninth and last requisition slot.
      DtsCol(Constantes.FPS_COL_CUSTOMER_REQUISITION_STATUS).HeaderText = Module1.ressource.GetString("Header_Status")
      DtsCol(Constantes.FPS_COL_CUSTOMER_REQUISITION_STATUS).Width = Constantes.FPS_COLWIDTH_STATUS
      DtsCol(Constantes.FPS_COL_CUSTOMER_REQUISITION_STATUS).Visible = Constantes.FPS_COL_CUSTOMER_REQUISITION_STATUS_VISIBLE
      DtsCol(Constantes.FPS_COL_CUSTOMER_REQUISITION_STATUS).CellType = New FarPoint.Win.Spread.CellType.TextCellType
      DtsCol(Constantes.FPS_COL_CUSTOMER_REQUISITION_STATUS).Champs = "STATUT"
      DtsCol(Constantes.FPS_COL_CUSTOMER_REQUISITION_STATUS).Locked = True

      ' All visible requisition columns are locked.
      InitSpread(FPS_REQUISITION, DtsCol, 0, FarPoint.Win.Spread.OperationMode.ExtendedSelect, 18, True)
      ' The requisition filter grid takes the same nine-column array.
      InitSpreadFiltre(FPS_REQUISITION_FILTRE, DtsCol)

      '---------------------------- customer category------------------------------------------------
      ReDim DtsCol(2)
      ' ReDim DtsCol(2) gives three slots for the three category columns: hidden ID, checkbox and
      ' label.
      DtsCol(Constantes.FPS_COL_CUSTOMER_CATEGORY_IDCATEGORY).HeaderText = "IDCATEGORY"
      DtsCol(Constantes.FPS_COL_CUSTOMER_CATEGORY_IDCATEGORY).Width = Constantes.FPS_COLWIDTH_ID
      DtsCol(Constantes.FPS_COL_CUSTOMER_CATEGORY_IDCATEGORY).Visible = False
      DtsCol(Constantes.FPS_COL_CUSTOMER_CATEGORY_IDCATEGORY).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
      DtsCol(Constantes.FPS_COL_CUSTOMER_CATEGORY_IDCATEGORY).Champs = "IDCATEGORIE"

      ' The checkbox column has an empty header and reuses the default-column width. It is the
      ' only unlocked category column.
      DtsCol(Constantes.FPS_COL_CUSTOMER_CATEGORY_CHECK).HeaderText = ""
      DtsCol(Constantes.FPS_COL_CUSTOMER_CATEGORY_CHECK).Width = Constantes.FPS_COLWIDTH_DEFAULT
      DtsCol(Constantes.FPS_COL_CUSTOMER_CATEGORY_CHECK).Visible = Constantes.FPS_COL_CUSTOMER_CATEGORY_CHECK_VISIBLE
      DtsCol(Constantes.FPS_COL_CUSTOMER_CATEGORY_CHECK).CellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType
      DtsCol(Constantes.FPS_COL_CUSTOMER_CATEGORY_CHECK).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Center
      DtsCol(Constantes.FPS_COL_CUSTOMER_CATEGORY_CHECK).Locked = False
      ' The label column is a locked text column with its own width constant.
      DtsCol(Constantes.FPS_COL_CUSTOMER_CATEGORY_LIBELLE).HeaderText = Module1.ressource.GetString("Header_Category")
      DtsCol(Constantes.FPS_COL_CUSTOMER_CATEGORY_LIBELLE).Width = Constantes.FPS_COLWIDTH_CATEGORY
      DtsCol(Constantes.FPS_COL_CUSTOMER_CATEGORY_LIBELLE).Visible = Constantes.FPS_COL_CUSTOMER_CATEGORY_LIBELLE_VISIBLE
      DtsCol(Constantes.FPS_COL_CUSTOMER_CATEGORY_LIBELLE).CellType = New FarPoint.Win.Spread.CellType.TextCellType
      DtsCol(Constantes.FPS_COL_CUSTOMER_CATEGORY_LIBELLE).Champs = "LIBELLE"
      DtsCol(Constantes.FPS_COL_CUSTOMER_CATEGORY_LIBELLE).Locked = True
      ' The category grid is the only one not paired with an InitSpreadFiltre call, so it has no
      ' filter grid built here.
      InitSpread(FPS_CATEGORY, DtsCol, 0, FarPoint.Win.Spread.OperationMode.ExtendedSelect, 18, True)

      '---------------------------- customer invoice------------------------------------------------

      ReDim DtsCol(8)
      ' ReDim DtsCol(8) gives nine slots for the nine invoice columns. Unlike the other sections,
      ' every invoice column sets HAlign explicitly: Left for text, dates and IDs, and Right for
      ' the two money columns.
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICE_IDINVOICE).HeaderText = "IDINVOICE"
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICE_IDINVOICE).Width = Constantes.FPS_COLWIDTH_ID
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICE_IDINVOICE).Visible = False
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICE_IDINVOICE).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICE_IDINVOICE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICE_IDINVOICE).Champs = "IDFACTURE"

      ' Hidden status ID, left-aligned and with Champs set.
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICE_IDSTATUS).HeaderText = "IDSTATUS"
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICE_IDSTATUS).Width = Constantes.FPS_COLWIDTH_ID
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICE_IDSTATUS).Visible = False
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICE_IDSTATUS).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICE_IDSTATUS).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICE_IDSTATUS).Champs = "IDSTATUT"

      ' Here Locked is set before Champs, the reverse of the other sections; the order of these
      ' assignments does not affect the result.
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICE_NUMBER).HeaderText = Module1.ressource.GetString("Header_Number")
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICE_NUMBER).Width = Constantes.FPS_COLWIDTH_NUMDOC
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICE_NUMBER).Visible = Constantes.FPS_COL_CUSTOMER_INVOICE_NUMBER_VISIBLE
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICE_NUMBER).CellType = New FarPoint.Win.Spread.CellType.TextCellType
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICE_NUMBER).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICE_NUMBER).Locked = True
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICE_NUMBER).Champs = "NUMDOC"

      ' The invoice date uses DateTimeCell, left-aligned.
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICE_DATE).HeaderText = Module1.ressource.GetString("Header_Date")
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICE_DATE).Width = Constantes.FPS_COLWIDTH_DATE
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICE_DATE).Visible = Constantes.FPS_COL_CUSTOMER_INVOICE_DATE_VISIBLE
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICE_DATE).CellType = DateTimeCell
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICE_DATE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICE_DATE).Locked = True
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICE_DATE).Champs = "DATECAPTURED"

      ' The payment date column also uses DateTimeCell and shares the date width constant.
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICE_DATEOFPAYMENT).HeaderText = Module1.ressource.GetString("Header_DateOfPayment")
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICE_DATEOFPAYMENT).Width = Constantes.FPS_COLWIDTH_DATE
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICE_DATEOFPAYMENT).Visible = Constantes.FPS_COL_CUSTOMER_INVOICE_DATEOFPAYMENT_VISIBLE
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICE_DATEOFPAYMENT).CellType = DateTimeCell
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICE_DATEOFPAYMENT).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICE_DATEOFPAYMENT).Locked = True
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICE_DATEOFPAYMENT).Champs = "DATEECH"

      ' Here PriceCell is written with the Module1 qualifier, unlike in the quotation and
      ' requisition grids. The amount is right-aligned.
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICE_AMOUNT).HeaderText = Module1.ressource.GetString("Header_Amount")
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICE_AMOUNT).Width = Constantes.FPS_COLWIDTH_PRICE
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICE_AMOUNT).Visible = Constantes.FPS_COL_CUSTOMER_INVOICE_AMOUNT_VISIBLE
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICE_AMOUNT).CellType = Module1.PriceCell
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICE_AMOUNT).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICE_AMOUNT).Locked = True
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICE_AMOUNT).Champs = "MONTANT"

      ' Total paid uses the same price cell, price width and right alignment as the amount column
      ' next to it.
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICE_TOTALPAID).HeaderText = Module1.ressource.GetString("Header_TotalPaid")
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICE_TOTALPAID).Width = Constantes.FPS_COLWIDTH_PRICE
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICE_TOTALPAID).Visible = Constantes.FPS_COL_CUSTOMER_INVOICE_TOTALPAID_VISIBLE
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICE_TOTALPAID).CellType = Module1.PriceCell
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICE_TOTALPAID).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICE_TOTALPAID).Locked = True
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICE_TOTALPAID).Champs = "TOTALPAYE"

      ' Locked, left-aligned currency text column.
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICE_CURRENCY).HeaderText = Module1.ressource.GetString("Header_Currency")
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICE_CURRENCY).Width = Constantes.FPS_COLWIDTH_CURRENCY
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICE_CURRENCY).Visible = Constantes.FPS_COL_CUSTOMER_INVOICE_CURRENCY_VISIBLE
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICE_CURRENCY).CellType = New FarPoint.Win.Spread.CellType.TextCellType
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICE_CURRENCY).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICE_CURRENCY).Locked = True
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICE_CURRENCY).Champs = "DEVISE"

      ' Status fills the ninth and last invoice slot.
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICE_STATUS).HeaderText = Module1.ressource.GetString("Header_Status")
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICE_STATUS).Width = Constantes.FPS_COLWIDTH_STATUS
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICE_STATUS).Visible = Constantes.FPS_COL_CUSTOMER_INVOICE_STATUS_VISIBLE
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICE_STATUS).CellType = New FarPoint.Win.Spread.CellType.TextCellType
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICE_STATUS).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICE_STATUS).Locked = True
      DtsCol(Constantes.FPS_COL_CUSTOMER_INVOICE_STATUS).Champs = "STATUT"

      ' All nine invoice slots are set by this point, so the array passed is complete.
      InitSpread(FPS_INVOICE, DtsCol, 0, FarPoint.Win.Spread.OperationMode.ExtendedSelect, 18, True)
      ' The invoice filter grid is the last one built from the shared array.
      InitSpreadFiltre(FPS_INVOICE_FILTRE, DtsCol)

    End Sub


#End Region

  End Class
