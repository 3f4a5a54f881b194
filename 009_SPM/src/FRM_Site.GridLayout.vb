' Sets up the column layout of five FarPoint Spread grids on the site form: contacts, invoicing
' addresses, delivery addresses, stores and import licences. One SpreadColumn array is filled slot
' by slot, and index constants from Constantes choose each slot. The finished array goes to
' InitSpread for the main grid and then to InitSpreadFiltre for that grid's filter grid. Before
' each new section, ReDim gives the array the size of the next grid, so no layout keeps settings
' from the one before it. Each grid has a hidden INDEX column, and only a few columns per grid are
' left unlocked.
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class FRM_Site
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument

#Region "Mise en forme Spread"
    ''' <summary>
    ''' Every section follows the same steps. First, set header, width, visibility, cell type,
    ''' alignment and lock on each slot. Then pass the whole array to InitSpread and
    ''' InitSpreadFiltre. A column added to a grid needs three things: a new slot constant, a larger
    ''' array bound, and its own block of settings here.
    ''' </summary>
    Private Sub MiseEnFormeSpread()
        ' An upper bound of 10 gives eleven slots, 0 to 10. That matches the eleven contact
        ' columns set below: index, last name, first name, phone, mobile, fax, mail, site,
        ' default, function and department. Each FPS_COL_SITE_CONTACT_ constant must be distinct
        ' and fall in that range. A duplicate would overwrite a slot, and an out-of-range value
        ' raises IndexOutOfRangeException.
        Dim NewColumn(10) As SpreadColumn
        'Contact
        NewColumn(Constantes.FPS_COL_SITE_CONTACT_INDEX).HeaderText = "INDEX"
        ' The header is a literal and is not looked up in the resources, because the column is
        ' never shown.
        NewColumn(Constantes.FPS_COL_SITE_CONTACT_INDEX).Width = FPS_COLWIDTH_ID
        ' This column is always hidden. The other columns take their visibility from a per-column
        ' constant instead.
        NewColumn(Constantes.FPS_COL_SITE_CONTACT_INDEX).Visible = False
        ' NumberCellType makes the cell hold a numeric row identifier rather than text.
        NewColumn(Constantes.FPS_COL_SITE_CONTACT_INDEX).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        'LastName
        NewColumn(Constantes.FPS_COL_SITE_CONTACT_LASTNAME).HeaderText = ressource.GetString("Header_LastName")
        NewColumn(Constantes.FPS_COL_SITE_CONTACT_LASTNAME).Width = FPS_COLWIDTH_LASTNAME
        ' Visibility comes from a named constant, so a column can be shown or hidden without
        ' touching this method.
        NewColumn(Constantes.FPS_COL_SITE_CONTACT_LASTNAME).Visible = FPS_COL_SITE_CONTACT_LASTNAME_VISIBLE
        NewColumn(Constantes.FPS_COL_SITE_CONTACT_LASTNAME).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        NewColumn(Constantes.FPS_COL_SITE_CONTACT_LASTNAME).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        ' Locked makes the contact data in this grid read-only.
        NewColumn(Constantes.FPS_COL_SITE_CONTACT_LASTNAME).Locked = True
        'FirstName
        NewColumn(Constantes.FPS_COL_SITE_CONTACT_FIRSTNAME).HeaderText = ressource.GetString("Header_FirstName")
        ' The first-name column repeats the last-name settings, with its own width and visibility
        ' constants.
        NewColumn(Constantes.FPS_COL_SITE_CONTACT_FIRSTNAME).Width = FPS_COLWIDTH_FIRSTNAME
        NewColumn(Constantes.FPS_COL_SITE_CONTACT_FIRSTNAME).Visible = FPS_COL_SITE_CONTACT_FIRSTNAME_VISIBLE
        NewColumn(Constantes.FPS_COL_SITE_CONTACT_FIRSTNAME).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        NewColumn(Constantes.FPS_COL_SITE_CONTACT_FIRSTNAME).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        NewColumn(Constantes.FPS_COL_SITE_CONTACT_FIRSTNAME).Locked = True
        'Phone
        NewColumn(Constantes.FPS_COL_SITE_CONTACT_PHONE).HeaderText = ressource.GetString("Header_Phone")
        ' Phone, mobile and fax all use FPS_COLWIDTH_PHONE, so changing that one constant resizes
        ' all three.
        NewColumn(Constantes.FPS_COL_SITE_CONTACT_PHONE).Width = FPS_COLWIDTH_PHONE
        NewColumn(Constantes.FPS_COL_SITE_CONTACT_PHONE).Visible = FPS_COL_SITE_CONTACT_PHONE_VISIBLE
        NewColumn(Constantes.FPS_COL_SITE_CONTACT_PHONE).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        NewColumn(Constantes.FPS_COL_SITE_CONTACT_PHONE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        NewColumn(Constantes.FPS_COL_SITE_CONTACT_PHONE).Locked = True
        'Mobile
        NewColumn(Constantes.FPS_COL_SITE_CONTACT_MOBILE).HeaderText = ressource.GetString("Header_Mobile")
        NewColumn(Constantes.FPS_COL_SITE_CONTACT_MOBILE).Width = FPS_COLWIDTH_PHONE
        NewColumn(Constantes.FPS_COL_SITE_CONTACT_MOBILE).Visible = FPS_COL_SITE_CONTACT_MOBILE_VISIBLE
        NewColumn(Constantes.FPS_COL_SITE_CONTACT_MOBILE).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        NewColumn(Constantes.FPS_COL_SITE_CONTACT_MOBILE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        NewColumn(Constantes.FPS_COL_SITE_CONTACT_MOBILE).Locked = True
        'FAX
        NewColumn(Constantes.FPS_COL_SITE_CONTACT_FAX).HeaderText = ressource.GetString("Header_Fax")
        NewColumn(Constantes.FPS_COL_SITE_CONTACT_FAX).Width = FPS_COLWIDTH_PHONE
        NewColumn(Constantes.FPS_COL_SITE_CONTACT_FAX).Visible = FPS_COL_SITE_CONTACT_FAX_VISIBLE
        NewColumn(Constantes.FPS_COL_SITE_CONTACT_FAX).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        NewColumn(Constantes.FPS_COL_SITE_CONTACT_FAX).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        NewColumn(Constantes.FPS_COL_SITE_CONTACT_FAX).Locked = True
        'MAIL
        NewColumn(Constantes.FPS_COL_SITE_CONTACT_MAIL).HeaderText = ressource.GetString("Header_Mail")
        ' Mail has its own width constant, FPS_COLWIDTH_MAIL, which the address and store grids
        ' also use.
        NewColumn(Constantes.FPS_COL_SITE_CONTACT_MAIL).Width = FPS_COLWIDTH_MAIL
        NewColumn(Constantes.FPS_COL_SITE_CONTACT_MAIL).Visible = FPS_COL_SITE_CONTACT_MAIL_VISIBLE
        NewColumn(Constantes.FPS_COL_SITE_CONTACT_MAIL).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        NewColumn(Constantes.FPS_COL_SITE_CONTACT_MAIL).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        NewColumn(Constantes.FPS_COL_SITE_CONTACT_MAIL).Locked = True
        'SITE
        NewColumn(Constantes.FPS_COL_SITE_CONTACT_SITE).HeaderText = ressource.GetString("Header_Site")
        ' The site column uses FPS_COLWIDTH_THIRD, the same width as the name columns of the
        ' address and store grids.
        NewColumn(Constantes.FPS_COL_SITE_CONTACT_SITE).Width = FPS_COLWIDTH_THIRD
        NewColumn(Constantes.FPS_COL_SITE_CONTACT_SITE).Visible = FPS_COL_SITE_CONTACT_SITE_VISIBLE
        NewColumn(Constantes.FPS_COL_SITE_CONTACT_SITE).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        NewColumn(Constantes.FPS_COL_SITE_CONTACT_SITE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        NewColumn(Constantes.FPS_COL_SITE_CONTACT_SITE).Locked = True
        'Contact Default
        NewColumn(Constantes.FPS_COL_SITE_CONTACT_DEFAULT).HeaderText = ressource.GetString("Header_Default")
        NewColumn(Constantes.FPS_COL_SITE_CONTACT_DEFAULT).Width = FPS_COLWIDTH_DEFAULT
        NewColumn(Constantes.FPS_COL_SITE_CONTACT_DEFAULT).Visible = FPS_COL_SITE_CONTACT_DEFAULT_VISIBLE
        ' A checkbox cell with Locked set to False makes Default the only editable column in the
        ' contact grid.
        NewColumn(Constantes.FPS_COL_SITE_CONTACT_DEFAULT).CellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType
        NewColumn(Constantes.FPS_COL_SITE_CONTACT_DEFAULT).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NewColumn(Constantes.FPS_COL_SITE_CONTACT_DEFAULT).Locked = False
        'FUNCTION
        NewColumn(Constantes.FPS_COL_SITE_CONTACT_FUNCTION).HeaderText = ressource.GetString("Header_Function")
        ' Function and department get no HAlign, so they keep whatever alignment SpreadColumn
        ' holds by default.
        NewColumn(Constantes.FPS_COL_SITE_CONTACT_FUNCTION).Width = FPS_COLWIDTH_FUNCTION
        NewColumn(Constantes.FPS_COL_SITE_CONTACT_FUNCTION).Visible = FPS_COL_SITE_CONTACT_FUNCTION_VISIBLE
        NewColumn(Constantes.FPS_COL_SITE_CONTACT_FUNCTION).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        NewColumn(Constantes.FPS_COL_SITE_CONTACT_FUNCTION).Locked = True
        'DEPATMENT
        NewColumn(Constantes.FPS_COL_SITE_CONTACT_DEPARTMENT).HeaderText = ressource.GetString("Header_Department")
        NewColumn(Constantes.FPS_COL_SITE_CONTACT_DEPARTMENT).Width = FPS_COLWIDTH_DEPARTMENT
        NewColumn(Constantes.FPS_COL_SITE_CONTACT_DEPARTMENT).Visible = FPS_COL_SITE_CONTACT_DEPARTMENT_VISIBLE
        NewColumn(Constantes.FPS_COL_SITE_CONTACT_DEPARTMENT).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        NewColumn(Constantes.FPS_COL_SITE_CONTACT_DEPARTMENT).Locked = True

        ' All five grids get the same arguments here: modes Normal and ExtendedSelect, then 18 and
        ' True. Only the target grid and the column array differ between calls.
        InitSpread(FPS_CONTACT, NewColumn, FarPoint.Win.Spread.OperationMode.Normal, FarPoint.Win.Spread.OperationMode.ExtendedSelect, 18, True)
        ' The filter grid gets the same array, so its columns match the main grid slot for slot.
        ' Both calls must come after every slot is set.
        InitSpreadFiltre(FPS_CONTACT_FILTRE, NewColumn)

        'INVOICING_ADDRESS
        ReDim NewColumn(8)
        ' ReDim without Preserve creates a new nine-slot array, 0 to 8, for the invoicing columns:
        ' index, name, phone, fax, mail, city, default, currency and VAT. No contact settings
        ' carry over. The array already passed to InitSpread is left unchanged by the assignments
        ' below.
        NewColumn(Constantes.FPS_COL_SITE_INVOICING_INDEX).HeaderText = "INDEX"
        NewColumn(Constantes.FPS_COL_SITE_INVOICING_INDEX).Width = FPS_COLWIDTH_ID
        NewColumn(Constantes.FPS_COL_SITE_INVOICING_INDEX).Visible = False
        NewColumn(Constantes.FPS_COL_SITE_INVOICING_INDEX).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        ' Only the invoicing and delivery grids set Champs. The hidden index gets an empty string,
        ' while each shown column gets its own string.
        NewColumn(Constantes.FPS_COL_SITE_INVOICING_INDEX).Champs = ""
        'NAME
        NewColumn(Constantes.FPS_COL_SITE_INVOICING_NAME).HeaderText = ressource.GetString("Header_Name")
        ' The name column uses FPS_COLWIDTH_THIRD, the same width as the contact grid's site
        ' column.
        NewColumn(Constantes.FPS_COL_SITE_INVOICING_NAME).Width = FPS_COLWIDTH_THIRD
        NewColumn(Constantes.FPS_COL_SITE_INVOICING_NAME).Visible = FPS_COL_SITE_INVOICING_NAME_VISIBLE
        NewColumn(Constantes.FPS_COL_SITE_INVOICING_NAME).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        ' The Champs string for each shown column is set next to its header. A renamed column must
        ' keep its Champs value in step.
        NewColumn(Constantes.FPS_COL_SITE_INVOICING_NAME).Champs = "NOM"
        NewColumn(Constantes.FPS_COL_SITE_INVOICING_NAME).Locked = True
        ' Phone
        NewColumn(Constantes.FPS_COL_SITE_INVOICING_PHONE).HeaderText = ressource.GetString("Header_Phone")
        NewColumn(Constantes.FPS_COL_SITE_INVOICING_PHONE).Width = FPS_COLWIDTH_PHONE
        NewColumn(Constantes.FPS_COL_SITE_INVOICING_PHONE).Visible = FPS_COL_SITE_INVOICING_PHONE_VISIBLE
        NewColumn(Constantes.FPS_COL_SITE_INVOICING_PHONE).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        ' Phone and fax again share FPS_COLWIDTH_PHONE, in the same way as in the contact grid.
        NewColumn(Constantes.FPS_COL_SITE_INVOICING_PHONE).Champs = "TEL"
        NewColumn(Constantes.FPS_COL_SITE_INVOICING_PHONE).Locked = True
        ' Fax
        NewColumn(Constantes.FPS_COL_SITE_INVOICING_FAX).HeaderText = ressource.GetString("Header_Fax")
        NewColumn(Constantes.FPS_COL_SITE_INVOICING_FAX).Width = FPS_COLWIDTH_PHONE
        NewColumn(Constantes.FPS_COL_SITE_INVOICING_FAX).Visible = FPS_COL_SITE_INVOICING_FAX_VISIBLE
        NewColumn(Constantes.FPS_COL_SITE_INVOICING_FAX).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        NewColumn(Constantes.FPS_COL_SITE_INVOICING_FAX).Champs = "FAX"
        NewColumn(Constantes.FPS_COL_SITE_INVOICING_FAX).Locked = True
        ' Mail
        NewColumn(Constantes.FPS_COL_SITE_INVOICING_MAIL).HeaderText = ressource.GetString("Header_Mail")
        NewColumn(Constantes.FPS_COL_SITE_INVOICING_MAIL).Width = FPS_COLWIDTH_MAIL
        NewColumn(Constantes.FPS_COL_SITE_INVOICING_MAIL).Visible = FPS_COL_SITE_INVOICING_MAIL_VISIBLE
        NewColumn(Constantes.FPS_COL_SITE_INVOICING_MAIL).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        NewColumn(Constantes.FPS_COL_SITE_INVOICING_MAIL).Champs = "MAIL"
        NewColumn(Constantes.FPS_COL_SITE_INVOICING_MAIL).Locked = True
        ' City
        NewColumn(Constantes.FPS_COL_SITE_INVOICING_CITY).HeaderText = ressource.GetString("Header_City")
        NewColumn(Constantes.FPS_COL_SITE_INVOICING_CITY).Width = FPS_COLWIDTH_CITY
        NewColumn(Constantes.FPS_COL_SITE_INVOICING_CITY).Visible = FPS_COL_SITE_INVOICING_CITY_VISIBLE
        NewColumn(Constantes.FPS_COL_SITE_INVOICING_CITY).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        ' City uses FPS_COLWIDTH_CITY, which the delivery and store grids also use.
        NewColumn(Constantes.FPS_COL_SITE_INVOICING_CITY).Champs = "VILLE"
        NewColumn(Constantes.FPS_COL_SITE_INVOICING_CITY).Locked = True
        ' Default
        NewColumn(Constantes.FPS_COL_SITE_INVOICING_DEFAULT).HeaderText = ressource.GetString("Header_Default")
        NewColumn(Constantes.FPS_COL_SITE_INVOICING_DEFAULT).Width = FPS_COLWIDTH_DEFAULT
        NewColumn(Constantes.FPS_COL_SITE_INVOICING_DEFAULT).Visible = FPS_COL_SITE_INVOICING_DEFAULT_VISIBLE
        ' As in the contact grid, Default is a centred, unlocked checkbox, so it can be toggled
        ' directly in the grid.
        NewColumn(Constantes.FPS_COL_SITE_INVOICING_DEFAULT).CellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType
        NewColumn(Constantes.FPS_COL_SITE_INVOICING_DEFAULT).Champs = "DEFAUT"
        NewColumn(Constantes.FPS_COL_SITE_INVOICING_DEFAULT).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NewColumn(Constantes.FPS_COL_SITE_INVOICING_DEFAULT).Locked = False
        ' Currency
        NewColumn(Constantes.FPS_COL_SITE_INVOICING_CURRENCY).HeaderText = ressource.GetString("Header_Currency")
        ' Currency sets no CellType, so it uses the SpreadColumn default. It is left unlocked and
        ' carries no Champs value.
        NewColumn(Constantes.FPS_COL_SITE_INVOICING_CURRENCY).Width = FPS_COLWIDTH_CURRENCY
        NewColumn(Constantes.FPS_COL_SITE_INVOICING_CURRENCY).Visible = FPS_COL_SITE_INVOICING_CURRENCY_VISIBLE
        NewColumn(Constantes.FPS_COL_SITE_INVOICING_CURRENCY).Locked = False
        ' VAT
        NewColumn(Constantes.FPS_COL_SITE_INVOICING_VAT).HeaderText = ressource.GetString("Header_VAT")
        ' VAT follows the same pattern as currency: no CellType, no Champs, and unlocked.
        NewColumn(Constantes.FPS_COL_SITE_INVOICING_VAT).Width = FPS_COLWIDTH_VAT
        NewColumn(Constantes.FPS_COL_SITE_INVOICING_VAT).Visible = FPS_COL_SITE_INVOICING_VAT_VISIBLE
        NewColumn(Constantes.FPS_COL_SITE_INVOICING_VAT).Locked = False

        ' The invoicing grid is built with the same modes and arguments as the contact grid.
        InitSpread(FPS_INVOICING_ADDRESS, NewColumn, FarPoint.Win.Spread.OperationMode.Normal, FarPoint.Win.Spread.OperationMode.ExtendedSelect, 18, True)
        ' The invoicing filter grid shares this array, so its nine columns line up with the main
        ' grid.
        InitSpreadFiltre(FPS_INVOICING_ADDRESS_FILTRE, NewColumn)

        'DELIVERY_ADDRESS
        ReDim NewColumn(8)
        ' The delivery layout repeats the invoicing layout setting by setting, using the DELIVERY
        ' slot constants. A change to one layout usually needs the same change in the other to
        ' keep the two grids consistent.
        NewColumn(Constantes.FPS_COL_SITE_DELIVERY_INDEX).HeaderText = "INDEX"
        NewColumn(Constantes.FPS_COL_SITE_DELIVERY_INDEX).Width = FPS_COLWIDTH_ID
        NewColumn(Constantes.FPS_COL_SITE_DELIVERY_INDEX).Visible = False
        NewColumn(Constantes.FPS_COL_SITE_DELIVERY_INDEX).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        NewColumn(Constantes.FPS_COL_SITE_DELIVERY_INDEX).Champs = ""
        'NAME
        NewColumn(Constantes.FPS_COL_SITE_DELIVERY_NAME).HeaderText = ressource.GetString("Header_Name")
        NewColumn(Constantes.FPS_COL_SITE_DELIVERY_NAME).Width = FPS_COLWIDTH_THIRD
        NewColumn(Constantes.FPS_COL_SITE_DELIVERY_NAME).Visible = FPS_COL_SITE_DELIVERY_NAME_VISIBLE
        NewColumn(Constantes.FPS_COL_SITE_DELIVERY_NAME).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        ' Champs strings are the same as in the invoicing grid, column for column.
        NewColumn(Constantes.FPS_COL_SITE_DELIVERY_NAME).Champs = "NOM"
        NewColumn(Constantes.FPS_COL_SITE_DELIVERY_NAME).Locked = True
        ' Phone
        NewColumn(Constantes.FPS_COL_SITE_DELIVERY_PHONE).HeaderText = ressource.GetString("Header_Phone")
        NewColumn(Constantes.FPS_COL_SITE_DELIVERY_PHONE).Width = FPS_COLWIDTH_PHONE
        NewColumn(Constantes.FPS_COL_SITE_DELIVERY_PHONE).Visible = FPS_COL_SITE_DELIVERY_PHONE_VISIBLE
        NewColumn(Constantes.FPS_COL_SITE_DELIVERY_PHONE).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        NewColumn(Constantes.FPS_COL_SITE_DELIVERY_PHONE).Champs = "TEL"
        NewColumn(Constantes.FPS_COL_SITE_DELIVERY_PHONE).Locked = True
        ' Fax
        NewColumn(Constantes.FPS_COL_SITE_DELIVERY_FAX).HeaderText = ressource.GetString("Header_Fax")
        NewColumn(Constantes.FPS_COL_SITE_DELIVERY_FAX).Width = FPS_COLWIDTH_PHONE
        NewColumn(Constantes.FPS_COL_SITE_DELIVERY_FAX).Visible = FPS_COL_SITE_DELIVERY_FAX_VISIBLE
        NewColumn(Constantes.FPS_COL_SITE_DELIVERY_FAX).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        NewColumn(Constantes.FPS_COL_SITE_DELIVERY_FAX).Champs = "FAX"
        NewColumn(Constantes.FPS_COL_SITE_DELIVERY_FAX).Locked = True
        ' Mail
        NewColumn(Constantes.FPS_COL_SITE_DELIVERY_MAIL).HeaderText = ressource.GetString("Header_Mail")
        NewColumn(Constantes.FPS_COL_SITE_DELIVERY_MAIL).Width = FPS_COLWIDTH_MAIL
        NewColumn(Constantes.FPS_COL_SITE_DELIVERY_MAIL).Visible = FPS_COL_SITE_DELIVERY_MAIL_VISIBLE
        NewColumn(Constantes.FPS_COL_SITE_DELIVERY_MAIL).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        NewColumn(Constantes.FPS_COL_SITE_DELIVERY_MAIL).Champs = "MAIL"
        NewColumn(Constantes.FPS_COL_SITE_DELIVERY_MAIL).Locked = True
        ' City
        NewColumn(Constantes.FPS_COL_SITE_DELIVERY_CITY).HeaderText = ressource.GetString("Header_City")
        NewColumn(Constantes.FPS_COL_SITE_DELIVERY_CITY).Width = FPS_COLWIDTH_CITY
        NewColumn(Constantes.FPS_COL_SITE_DELIVERY_CITY).Visible = FPS_COL_SITE_DELIVERY_CITY_VISIBLE
        NewColumn(Constantes.FPS_COL_SITE_DELIVERY_CITY).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        NewColumn(Constantes.FPS_COL_SITE_DELIVERY_CITY).Champs = "VILLE"
        NewColumn(Constantes.FPS_COL_SITE_DELIVERY_CITY).Locked = True
        ' Default
        NewColumn(Constantes.FPS_COL_SITE_DELIVERY_DEFAULT).HeaderText = ressource.GetString("Header_Default")
        NewColumn(Constantes.FPS_COL_SITE_DELIVERY_DEFAULT).Width = FPS_COLWIDTH_DEFAULT
        NewColumn(Constantes.FPS_COL_SITE_DELIVERY_DEFAULT).Visible = FPS_COL_SITE_DELIVERY_DEFAULT_VISIBLE
        ' The Default checkbox is unlocked here too, and it carries the same Champs string as the
        ' invoicing grid's Default.
        NewColumn(Constantes.FPS_COL_SITE_DELIVERY_DEFAULT).CellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType
        NewColumn(Constantes.FPS_COL_SITE_DELIVERY_DEFAULT).Champs = "DEFAUT"
        NewColumn(Constantes.FPS_COL_SITE_DELIVERY_DEFAULT).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NewColumn(Constantes.FPS_COL_SITE_DELIVERY_DEFAULT).Locked = False
        ' Currency
        NewColumn(Constantes.FPS_COL_SITE_DELIVERY_CURRENCY).HeaderText = ressource.GetString("Header_Currency")
        NewColumn(Constantes.FPS_COL_SITE_DELIVERY_CURRENCY).Width = FPS_COLWIDTH_CURRENCY
        NewColumn(Constantes.FPS_COL_SITE_DELIVERY_CURRENCY).Visible = FPS_COL_SITE_DELIVERY_CURRENCY_VISIBLE
        ' Currency and VAT are again unlocked, with no CellType and no Champs, as in the invoicing
        ' grid.
        NewColumn(Constantes.FPS_COL_SITE_DELIVERY_CURRENCY).Locked = False
        ' VAT
        NewColumn(Constantes.FPS_COL_SITE_DELIVERY_VAT).HeaderText = ressource.GetString("Header_VAT")
        NewColumn(Constantes.FPS_COL_SITE_DELIVERY_VAT).Width = FPS_COLWIDTH_VAT
        NewColumn(Constantes.FPS_COL_SITE_DELIVERY_VAT).Visible = FPS_COL_SITE_DELIVERY_VAT_VISIBLE
        NewColumn(Constantes.FPS_COL_SITE_DELIVERY_VAT).Locked = False

        ' The delivery grid and its filter grid receive the freshly filled nine-slot array.
        InitSpread(FPS_DELIVERY_ADDRESS, NewColumn, FarPoint.Win.Spread.OperationMode.Normal, FarPoint.Win.Spread.OperationMode.ExtendedSelect, 18, True)
        InitSpreadFiltre(FPS_DELIVERY_ADDRESS_FILTRE, NewColumn)

        'STORES
        ReDim NewColumn(7)
        ' After ReDim with bound 7 there are eight slots, 0 to 7, for the store columns: index,
        ' store id, name, phone, fax, mail, city and default.
        NewColumn(Constantes.FPS_COL_SITE_STORE_INDEX).HeaderText = "INDEX"
        NewColumn(Constantes.FPS_COL_SITE_STORE_INDEX).Width = FPS_COLWIDTH_ID
        NewColumn(Constantes.FPS_COL_SITE_STORE_INDEX).Visible = False
        NewColumn(Constantes.FPS_COL_SITE_STORE_INDEX).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        ' The grid has a second hidden numeric column beside INDEX. Like INDEX, its header is a
        ' fixed literal and its visibility is not tied to a constant.
        NewColumn(Constantes.FPS_COL_SITE_STORE_IDSTORE).HeaderText = "IDSTORE"
        NewColumn(Constantes.FPS_COL_SITE_STORE_IDSTORE).Width = FPS_COLWIDTH_ID
        NewColumn(Constantes.FPS_COL_SITE_STORE_IDSTORE).Visible = False
        NewColumn(Constantes.FPS_COL_SITE_STORE_IDSTORE).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        ' Left alignment is set on this hidden id column, while the hidden INDEX column gets no
        ' alignment.
        NewColumn(Constantes.FPS_COL_SITE_STORE_IDSTORE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        'Name
        NewColumn(Constantes.FPS_COL_SITE_STORE_NAME).HeaderText = ressource.GetString("Header_Name")
        ' The store name shares FPS_COLWIDTH_THIRD with the name columns of the other grids.
        NewColumn(Constantes.FPS_COL_SITE_STORE_NAME).Width = FPS_COLWIDTH_THIRD
        NewColumn(Constantes.FPS_COL_SITE_STORE_NAME).Visible = FPS_COL_SITE_STORE_NAME_VISIBLE
        NewColumn(Constantes.FPS_COL_SITE_STORE_NAME).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        ' Unlike the address grids, the store grid sets no Champs, and every text column is
        ' explicitly left-aligned.
        NewColumn(Constantes.FPS_COL_SITE_STORE_NAME).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        NewColumn(Constantes.FPS_COL_SITE_STORE_NAME).Locked = True
        'Phone
        NewColumn(Constantes.FPS_COL_SITE_STORE_PHONE).HeaderText = ressource.GetString("Header_Phone")
        NewColumn(Constantes.FPS_COL_SITE_STORE_PHONE).Width = FPS_COLWIDTH_PHONE
        NewColumn(Constantes.FPS_COL_SITE_STORE_PHONE).Visible = FPS_COL_SITE_STORE_PHONE_VISIBLE
        NewColumn(Constantes.FPS_COL_SITE_STORE_PHONE).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        NewColumn(Constantes.FPS_COL_SITE_STORE_PHONE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        NewColumn(Constantes.FPS_COL_SITE_STORE_PHONE).Locked = True
        'FAX
        NewColumn(Constantes.FPS_COL_SITE_STORE_FAX).HeaderText = ressource.GetString("Header_Fax")
        NewColumn(Constantes.FPS_COL_SITE_STORE_FAX).Width = FPS_COLWIDTH_PHONE
        NewColumn(Constantes.FPS_COL_SITE_STORE_FAX).Visible = FPS_COL_SITE_STORE_FAX_VISIBLE
        NewColumn(Constantes.FPS_COL_SITE_STORE_FAX).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        NewColumn(Constantes.FPS_COL_SITE_STORE_FAX).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        NewColumn(Constantes.FPS_COL_SITE_STORE_FAX).Locked = True
        'MAIL
        NewColumn(Constantes.FPS_COL_SITE_STORE_MAIL).HeaderText = ressource.GetString("Header_Mail")
        NewColumn(Constantes.FPS_COL_SITE_STORE_MAIL).Width = FPS_COLWIDTH_MAIL
        NewColumn(Constantes.FPS_COL_SITE_STORE_MAIL).Visible = FPS_COL_SITE_STORE_MAIL_VISIBLE
        NewColumn(Constantes.FPS_COL_SITE_STORE_MAIL).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        NewColumn(Constantes.FPS_COL_SITE_STORE_MAIL).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        NewColumn(Constantes.FPS_COL_SITE_STORE_MAIL).Locked = True
        'City
        NewColumn(Constantes.FPS_COL_SITE_STORE_CITY).HeaderText = ressource.GetString("Header_City")
        NewColumn(Constantes.FPS_COL_SITE_STORE_CITY).Width = FPS_COLWIDTH_CITY
        NewColumn(Constantes.FPS_COL_SITE_STORE_CITY).Visible = FPS_COL_SITE_STORE_CITY_VISIBLE
        NewColumn(Constantes.FPS_COL_SITE_STORE_CITY).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        NewColumn(Constantes.FPS_COL_SITE_STORE_CITY).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        NewColumn(Constantes.FPS_COL_SITE_STORE_CITY).Locked = True
        'Default
        NewColumn(Constantes.FPS_COL_SITE_STORE_DEFAULT).HeaderText = ressource.GetString("Header_Default")
        NewColumn(Constantes.FPS_COL_SITE_STORE_DEFAULT).Width = FPS_COLWIDTH_DEFAULT
        NewColumn(Constantes.FPS_COL_SITE_STORE_DEFAULT).Visible = FPS_COL_SITE_STORE_DEFAULT_VISIBLE
        ' Default is the store grid's only unlocked column, shown as a centred checkbox.
        NewColumn(Constantes.FPS_COL_SITE_STORE_DEFAULT).CellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType
        NewColumn(Constantes.FPS_COL_SITE_STORE_DEFAULT).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NewColumn(Constantes.FPS_COL_SITE_STORE_DEFAULT).Locked = False

        ' The store grid and its filter grid are set up with the same arguments as the other
        ' grids.
        InitSpread(FPS_STORES, NewColumn, FarPoint.Win.Spread.OperationMode.Normal, FarPoint.Win.Spread.OperationMode.ExtendedSelect, 18, True)
        InitSpreadFiltre(FPS_STORES_FILTRE, NewColumn)

        'IMPORT LICENCE
        ReDim NewColumn(4)
        ' After ReDim with bound 4 there are five slots, 0 to 4, for the licence columns: index,
        ' licence id, licence, number and expiry date. This grid has no Default checkbox.
        NewColumn(Constantes.FPS_COL_SITE_IMPORTLICENCE_INDEX).HeaderText = "INDEX"
        NewColumn(Constantes.FPS_COL_SITE_IMPORTLICENCE_INDEX).Width = FPS_COLWIDTH_ID
        NewColumn(Constantes.FPS_COL_SITE_IMPORTLICENCE_INDEX).Visible = False
        NewColumn(Constantes.FPS_COL_SITE_IMPORTLICENCE_INDEX).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        ' Like the store grid, this grid has two hidden numeric columns: the row index and the
        ' licence id.
        NewColumn(Constantes.FPS_COL_SITE_IMPORTLICENCE_IDIMPORTLICENCE).HeaderText = "IDIMPORTLICENCE"
        NewColumn(Constantes.FPS_COL_SITE_IMPORTLICENCE_IDIMPORTLICENCE).Width = FPS_COLWIDTH_ID
        NewColumn(Constantes.FPS_COL_SITE_IMPORTLICENCE_IDIMPORTLICENCE).Visible = False
        NewColumn(Constantes.FPS_COL_SITE_IMPORTLICENCE_IDIMPORTLICENCE).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        NewColumn(Constantes.FPS_COL_SITE_IMPORTLICENCE_IDIMPORTLICENCE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        'Licence
        NewColumn(Constantes.FPS_COL_SITE_IMPORTLICENCE_LICENCE).HeaderText = ressource.GetString("Header_ImportLicence")
        ' The licence column has its own width constant and is locked, so only number and expiry
        ' date can be edited.
        NewColumn(Constantes.FPS_COL_SITE_IMPORTLICENCE_LICENCE).Width = FPS_COLWIDTH_IMPORTLICENCE
        NewColumn(Constantes.FPS_COL_SITE_IMPORTLICENCE_LICENCE).Visible = FPS_COL_SITE_IMPORTLICENCE_LICENCE_VISIBLE
        NewColumn(Constantes.FPS_COL_SITE_IMPORTLICENCE_LICENCE).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        NewColumn(Constantes.FPS_COL_SITE_IMPORTLICENCE_LICENCE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        NewColumn(Constantes.FPS_COL_SITE_IMPORTLICENCE_LICENCE).Locked = True
        'Number
        NewColumn(Constantes.FPS_COL_SITE_IMPORTLICENCE_NUMBER).HeaderText = ressource.GetString("Header_Number")
        ' The number column uses FPS_COLWIDTH_NUMDOC and is a text cell, so licence numbers are
        ' kept as entered rather than parsed as numbers.
        NewColumn(Constantes.FPS_COL_SITE_IMPORTLICENCE_NUMBER).Width = FPS_COLWIDTH_NUMDOC
        NewColumn(Constantes.FPS_COL_SITE_IMPORTLICENCE_NUMBER).Visible = FPS_COL_SITE_IMPORTLICENCE_NUMBER_VISIBLE
        NewColumn(Constantes.FPS_COL_SITE_IMPORTLICENCE_NUMBER).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        NewColumn(Constantes.FPS_COL_SITE_IMPORTLICENCE_NUMBER).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        ' Number is left unlocked so it can be typed directly into the grid.
        NewColumn(Constantes.FPS_COL_SITE_IMPORTLICENCE_NUMBER).Locked = False
        'ExpDate
        NewColumn(Constantes.FPS_COL_SITE_IMPORTLICENCE_EXPDATE).HeaderText = ressource.GetString("Header_ExpDate")
        NewColumn(Constantes.FPS_COL_SITE_IMPORTLICENCE_EXPDATE).Width = FPS_COLWIDTH_DATE
        NewColumn(Constantes.FPS_COL_SITE_IMPORTLICENCE_EXPDATE).Visible = FPS_COL_SITE_IMPORTLICENCE_EXPDATE_VISIBLE
        ' The expiry date column reuses the form's DateTimeCell object instead of creating a cell
        ' type here. Any change to DateTimeCell therefore shows in this column.
        NewColumn(Constantes.FPS_COL_SITE_IMPORTLICENCE_EXPDATE).CellType = DateTimeCell
        NewColumn(Constantes.FPS_COL_SITE_IMPORTLICENCE_EXPDATE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        ' The expiry date is editable, like number.
        NewColumn(Constantes.FPS_COL_SITE_IMPORTLICENCE_EXPDATE).Locked = False


        ' The licence grid is initialised with the same modes and arguments as the other four
        ' grids.
        InitSpread(FPS_IMPORTLICENCE, NewColumn, FarPoint.Win.Spread.OperationMode.Normal, FarPoint.Win.Spread.OperationMode.ExtendedSelect, 18, True)
        ' This is the last filter grid set up. After this call the array is no longer used by this
        ' method.
        InitSpreadFiltre(FPS_IMPORTLICENCE_FILTRE, NewColumn)
    End Sub

#End Region

End Class
