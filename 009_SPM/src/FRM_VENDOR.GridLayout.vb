' Sets up the column layouts of the eleven grids on the vendor form in one pass: sites, contacts,
' forwarding agents, represented-by and distributor-for vendors, certifications, RFQs, purchase
' orders, the price list, categories and invoices. One SpreadColumn array is filled for a grid,
' then passed to InitSpread for that grid. For every grid except categories, the same array also
' goes to InitSpreadFiltre for the grid's matching filter grid. The array is then re-dimensioned
' for the next grid. Each ReDim drops the earlier contents, so every grid starts from default
' column settings. A few grids get extra sheet changes after InitSpread, such as spanned headers,
' a hidden extra row-header column, replace-on-edit and a text-tip policy.
#Region "Imports"
Imports SPM.Windows.Forms
Imports SPM.DataBaseTools
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports SPM.ExportWord
Imports SPM.ExcelTools
Imports SPM.ReportRFQTools
Imports System
Imports System.Data.SqlClient
Imports SPM.MailTools
Imports SPM.CompanyTools
Imports SPM.ContactTools
Imports SPM.Parameters
Imports SPM.Ribbon
Imports DRADEREX.SQL
Imports SPM.Wizard.TVWizard
Imports SPM.Users
Imports SPM.Wizard
Imports CrystalWrapper
Imports SPM.MatChimique
Imports ReportViewer
Imports SPM.ExportHTML
Imports SPM.ExportXML
Imports SPM.Objets.InOut
Imports SPM.UOM

#End Region

Partial Public Class FRM_VENDOR
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument

#Region "Methodes"
    ''' <summary>
    ''' Mise en forme des grilles utilisées dans le fournisseur
    ''' </summary>
    Private Sub MiseEnFormeSpread()
        '-----------------------------------------------------------------------------------------------------
        '----------------------- INITIALISATION DES COLONNES -------------------------------------------------
        Dim COLS(8) As SpreadColumn


        '--------------------------------------------------------------------
        '--------------- INITIALISATION DES SITES FOURNISSEURS --------------
        COLS(FPS_COL_VENDOR_SITE_INDEX).HeaderText = "INDEX"
        ' The site grid has nine slots (0 to 8, from the Dim above) and nine columns are set here.
        ' Slots are written without being created first, so each one starts from SpreadColumn's
        ' default values. Any property not set, such as Locked on this hidden INDEX column, keeps
        ' that default. A new column needs both its index constant and a larger bound; otherwise
        ' the assignment raises IndexOutOfRangeException.
        COLS(FPS_COL_VENDOR_SITE_INDEX).Width = FPS_COLWIDTH_ID
        ' Key columns are hidden with a hard-coded False rather than a *_VISIBLE flag, so no
        ' visibility setting can show the row key.
        COLS(FPS_COL_VENDOR_SITE_INDEX).Visible = False
        ' Key columns use NumberCellType with no alignment or lock set, unlike the visible text
        ' columns, which each get an explicit alignment and lock.
        COLS(FPS_COL_VENDOR_SITE_INDEX).CellType = New NumberCellType()

        ' Visible headers are looked up by resource key through ressource, so the captions can be
        ' localized, while hidden key columns keep literal text such as INDEX.
        COLS(FPS_COL_VENDOR_SITE_NAME).HeaderText = ressource.GetString("Header_Name")
        COLS(FPS_COL_VENDOR_SITE_NAME).Width = FPS_COLWIDTH_THIRD
        ' Each displayed column takes its visibility from its own flag, so a column can be hidden
        ' without removing its slot or moving the indices of the others.
        COLS(FPS_COL_VENDOR_SITE_NAME).Visible = FPS_COL_VENDOR_SITE_NAME_VISIBLE
        COLS(FPS_COL_VENDOR_SITE_NAME).CellType = New TextCellType()
        COLS(FPS_COL_VENDOR_SITE_NAME).HAlign = CellHorizontalAlignment.Left
        ' Name, phone, fax, mail and city are locked, so in this grid only the default checkbox,
        ' currency and VAT columns stay open to editing in the cell.
        COLS(FPS_COL_VENDOR_SITE_NAME).Locked = True

        COLS(FPS_COL_VENDOR_SITE_PHONE).HeaderText = ressource.GetString("Header_Phone")
        COLS(FPS_COL_VENDOR_SITE_PHONE).Width = FPS_COLWIDTH_PHONE
        COLS(FPS_COL_VENDOR_SITE_PHONE).Visible = FPS_COL_VENDOR_SITE_PHONE_VISIBLE
        COLS(FPS_COL_VENDOR_SITE_PHONE).CellType = New TextCellType()
        COLS(FPS_COL_VENDOR_SITE_PHONE).HAlign = CellHorizontalAlignment.Left
        COLS(FPS_COL_VENDOR_SITE_PHONE).Locked = True

        COLS(FPS_COL_VENDOR_SITE_FAX).HeaderText = ressource.GetString("Header_Fax")
        COLS(FPS_COL_VENDOR_SITE_FAX).Width = FPS_COLWIDTH_PHONE
        COLS(FPS_COL_VENDOR_SITE_FAX).Visible = FPS_COL_VENDOR_SITE_FAX_VISIBLE
        COLS(FPS_COL_VENDOR_SITE_FAX).CellType = New TextCellType()
        COLS(FPS_COL_VENDOR_SITE_FAX).HAlign = CellHorizontalAlignment.Left
        COLS(FPS_COL_VENDOR_SITE_FAX).Locked = True

        COLS(FPS_COL_VENDOR_SITE_MAIL).HeaderText = ressource.GetString("Header_Mail")
        COLS(FPS_COL_VENDOR_SITE_MAIL).Width = FPS_COLWIDTH_MAIL
        COLS(FPS_COL_VENDOR_SITE_MAIL).Visible = FPS_COL_VENDOR_SITE_MAIL_VISIBLE
        COLS(FPS_COL_VENDOR_SITE_MAIL).CellType = New TextCellType()
        COLS(FPS_COL_VENDOR_SITE_MAIL).HAlign = CellHorizontalAlignment.Left
        COLS(FPS_COL_VENDOR_SITE_MAIL).Locked = True

        COLS(FPS_COL_VENDOR_SITE_CITY).HeaderText = ressource.GetString("Header_City")
        COLS(FPS_COL_VENDOR_SITE_CITY).Width = FPS_COLWIDTH_CITY
        COLS(FPS_COL_VENDOR_SITE_CITY).Visible = FPS_COL_VENDOR_SITE_CITY_VISIBLE
        COLS(FPS_COL_VENDOR_SITE_CITY).CellType = New TextCellType()
        COLS(FPS_COL_VENDOR_SITE_CITY).HAlign = CellHorizontalAlignment.Left
        COLS(FPS_COL_VENDOR_SITE_CITY).Locked = True

        ' The default column is a centered, unlocked checkbox, so the default flag can be ticked
        ' directly in the grid.
        COLS(FPS_COL_VENDOR_SITE_DEFAULT).HeaderText = ressource.GetString("Header_Default")
        COLS(FPS_COL_VENDOR_SITE_DEFAULT).Width = FPS_COLWIDTH_DEFAULT
        COLS(FPS_COL_VENDOR_SITE_DEFAULT).Visible = FPS_COL_VENDOR_SITE_DEFAULT_VISIBLE
        COLS(FPS_COL_VENDOR_SITE_DEFAULT).CellType = New CheckBoxCellType()
        COLS(FPS_COL_VENDOR_SITE_DEFAULT).HAlign = CellHorizontalAlignment.Center
        COLS(FPS_COL_VENDOR_SITE_DEFAULT).Locked = False

        ' Currency and VAT set no CellType or HAlign, so they keep SpreadColumn's defaults, unlike
        ' the text columns above, which each get a new TextCellType.
        COLS(FPS_COL_VENDOR_SITE_CURRENCY).HeaderText = ressource.GetString("Header_Currency")
        COLS(FPS_COL_VENDOR_SITE_CURRENCY).Width = FPS_COLWIDTH_CURRENCY
        COLS(FPS_COL_VENDOR_SITE_CURRENCY).Visible = FPS_COL_VENDOR_SITE_CURRENCY_VISIBLE
        COLS(FPS_COL_VENDOR_SITE_CURRENCY).Locked = False

        COLS(FPS_COL_VENDOR_SITE_VAT).HeaderText = ressource.GetString("Header_VAT")
        COLS(FPS_COL_VENDOR_SITE_VAT).Width = FPS_COLWIDTH_VAT
        COLS(FPS_COL_VENDOR_SITE_VAT).Visible = FPS_COL_VENDOR_SITE_VAT_VISIBLE
        COLS(FPS_COL_VENDOR_SITE_VAT).Locked = False


        ' The arguments after the array (0, ExtendedSelect, 18, True) are the same for every grid
        ' in this method. A change meant for one grid must therefore be made only at that grid's
        ' call.
        InitSpread(FPS_SITE_ADDRESS, COLS, 0, OperationMode.ExtendedSelect, 18, True)
        ' The filter grid is built from the same array while it still holds the site layout, so
        ' its columns line up one to one with FPS_SITE_ADDRESS. This call must come before the
        ' ReDim below clears the array.
        InitSpreadFiltre(FPS_SITE_ADDRESS_FILTRE, COLS)

        '--------------------------------------------------------------------
        '--------------- INITIALISATION DES CONTACTS ------------------------
        ReDim COLS(10)
        ' ReDim COLS(10) above gives eleven fresh slots (0 to 10), one for each of the eleven
        ' contact columns set here. Because ReDim is used without Preserve, none of the site
        ' settings carry over.
        COLS(FPS_COL_VENDOR_CONTACT_INDEX).HeaderText = "INDEX"
        COLS(FPS_COL_VENDOR_CONTACT_INDEX).Width = FPS_COLWIDTH_ID
        COLS(FPS_COL_VENDOR_CONTACT_INDEX).Visible = False
        COLS(FPS_COL_VENDOR_CONTACT_INDEX).CellType = New NumberCellType()

        COLS(FPS_COL_VENDOR_CONTACT_LASTNAME).HeaderText = ressource.GetString("Header_LastName")
        COLS(FPS_COL_VENDOR_CONTACT_LASTNAME).Width = FPS_COLWIDTH_LASTNAME
        COLS(FPS_COL_VENDOR_CONTACT_LASTNAME).Visible = FPS_COL_VENDOR_CONTACT_LASTNAME_VISIBLE
        COLS(FPS_COL_VENDOR_CONTACT_LASTNAME).CellType = New TextCellType()
        COLS(FPS_COL_VENDOR_CONTACT_LASTNAME).HAlign = CellHorizontalAlignment.Left
        COLS(FPS_COL_VENDOR_CONTACT_LASTNAME).Locked = True

        COLS(FPS_COL_VENDOR_CONTACT_FIRSTNAME).HeaderText = ressource.GetString("Header_FirstName")
        COLS(FPS_COL_VENDOR_CONTACT_FIRSTNAME).Width = FPS_COLWIDTH_FIRSTNAME
        COLS(FPS_COL_VENDOR_CONTACT_FIRSTNAME).Visible = FPS_COL_VENDOR_CONTACT_FIRSTNAME_VISIBLE
        COLS(FPS_COL_VENDOR_CONTACT_FIRSTNAME).CellType = New TextCellType()
        COLS(FPS_COL_VENDOR_CONTACT_FIRSTNAME).HAlign = CellHorizontalAlignment.Left
        COLS(FPS_COL_VENDOR_CONTACT_FIRSTNAME).Locked = True

        COLS(FPS_COL_VENDOR_CONTACT_PHONE).HeaderText = ressource.GetString("Header_Phone")
        COLS(FPS_COL_VENDOR_CONTACT_PHONE).Width = FPS_COLWIDTH_PHONE
        COLS(FPS_COL_VENDOR_CONTACT_PHONE).Visible = FPS_COL_VENDOR_CONTACT_PHONE_VISIBLE
        COLS(FPS_COL_VENDOR_CONTACT_PHONE).CellType = New TextCellType()
        COLS(FPS_COL_VENDOR_CONTACT_PHONE).HAlign = CellHorizontalAlignment.Left
        COLS(FPS_COL_VENDOR_CONTACT_PHONE).Locked = True

        ' Mobile reuses FPS_COLWIDTH_PHONE, as do the fax columns of every grid, so all phone-like
        ' columns share one width constant.
        COLS(FPS_COL_VENDOR_CONTACT_MOBILE).HeaderText = ressource.GetString("Header_Mobile")
        COLS(FPS_COL_VENDOR_CONTACT_MOBILE).Width = FPS_COLWIDTH_PHONE
        COLS(FPS_COL_VENDOR_CONTACT_MOBILE).Visible = FPS_COL_VENDOR_CONTACT_MOBILE_VISIBLE
        COLS(FPS_COL_VENDOR_CONTACT_MOBILE).CellType = New TextCellType()
        COLS(FPS_COL_VENDOR_CONTACT_MOBILE).HAlign = CellHorizontalAlignment.Left
        COLS(FPS_COL_VENDOR_CONTACT_MOBILE).Locked = True

        COLS(FPS_COL_VENDOR_CONTACT_FAX).HeaderText = ressource.GetString("Header_Fax")
        COLS(FPS_COL_VENDOR_CONTACT_FAX).Width = FPS_COLWIDTH_PHONE
        COLS(FPS_COL_VENDOR_CONTACT_FAX).Visible = FPS_COL_VENDOR_CONTACT_FAX_VISIBLE
        COLS(FPS_COL_VENDOR_CONTACT_FAX).CellType = New TextCellType()
        COLS(FPS_COL_VENDOR_CONTACT_FAX).HAlign = CellHorizontalAlignment.Left
        COLS(FPS_COL_VENDOR_CONTACT_FAX).Locked = True

        COLS(FPS_COL_VENDOR_CONTACT_MAIL).HeaderText = ressource.GetString("Header_Mail")
        COLS(FPS_COL_VENDOR_CONTACT_MAIL).Width = FPS_COLWIDTH_MAIL
        COLS(FPS_COL_VENDOR_CONTACT_MAIL).Visible = FPS_COL_VENDOR_CONTACT_MAIL_VISIBLE
        COLS(FPS_COL_VENDOR_CONTACT_MAIL).CellType = New TextCellType()
        COLS(FPS_COL_VENDOR_CONTACT_MAIL).HAlign = CellHorizontalAlignment.Left
        COLS(FPS_COL_VENDOR_CONTACT_MAIL).Locked = True

        ' The site column is locked text sized with FPS_COLWIDTH_THIRD, the same width as the name
        ' columns of the site and forwarding-agent grids.
        COLS(FPS_COL_VENDOR_CONTACT_SITE).HeaderText = ressource.GetString("Header_Site")
        COLS(FPS_COL_VENDOR_CONTACT_SITE).Width = FPS_COLWIDTH_THIRD
        COLS(FPS_COL_VENDOR_CONTACT_SITE).Visible = FPS_COL_VENDOR_CONTACT_SITE_VISIBLE
        COLS(FPS_COL_VENDOR_CONTACT_SITE).CellType = New TextCellType()
        COLS(FPS_COL_VENDOR_CONTACT_SITE).HAlign = CellHorizontalAlignment.Left
        COLS(FPS_COL_VENDOR_CONTACT_SITE).Locked = True

        ' As in the site grid, the default checkbox is unlocked, while every other visible contact
        ' column is locked text.
        COLS(FPS_COL_VENDOR_CONTACT_DEFAULT).HeaderText = ressource.GetString("Header_Default")
        COLS(FPS_COL_VENDOR_CONTACT_DEFAULT).Width = FPS_COLWIDTH_DEFAULT
        COLS(FPS_COL_VENDOR_CONTACT_DEFAULT).Visible = FPS_COL_VENDOR_CONTACT_DEFAULT_VISIBLE
        COLS(FPS_COL_VENDOR_CONTACT_DEFAULT).CellType = New CheckBoxCellType()
        COLS(FPS_COL_VENDOR_CONTACT_DEFAULT).HAlign = CellHorizontalAlignment.Center
        COLS(FPS_COL_VENDOR_CONTACT_DEFAULT).Locked = False

        ' Function and department set no HAlign, unlike the other contact text columns, so they
        ' use the default alignment.
        COLS(FPS_COL_VENDOR_CONTACT_FUNCTION).HeaderText = ressource.GetString("Header_Function")
        COLS(FPS_COL_VENDOR_CONTACT_FUNCTION).Width = FPS_COLWIDTH_FUNCTION
        COLS(FPS_COL_VENDOR_CONTACT_FUNCTION).Visible = FPS_COL_VENDOR_CONTACT_FUNCTION_VISIBLE
        COLS(FPS_COL_VENDOR_CONTACT_FUNCTION).CellType = New TextCellType()
        COLS(FPS_COL_VENDOR_CONTACT_FUNCTION).Locked = True

        COLS(FPS_COL_VENDOR_CONTACT_DEPARTMENT).HeaderText = ressource.GetString("Header_Department")
        COLS(FPS_COL_VENDOR_CONTACT_DEPARTMENT).Width = FPS_COLWIDTH_DEPARTMENT
        COLS(FPS_COL_VENDOR_CONTACT_DEPARTMENT).Visible = FPS_COL_VENDOR_CONTACT_DEPARTMENT_VISIBLE
        COLS(FPS_COL_VENDOR_CONTACT_DEPARTMENT).CellType = New TextCellType()
        COLS(FPS_COL_VENDOR_CONTACT_DEPARTMENT).Locked = True

        ' Same arguments as the site grid; the filter call that follows reads the same eleven-slot
        ' array before the next ReDim replaces it.
        InitSpread(FPS_CONTACT, COLS, 0, OperationMode.ExtendedSelect, 18, True)
        InitSpreadFiltre(FPS_CONTACT_FILTRE, COLS)

        '--------------------------------------------------------------------
        '--------------- INITIALISATION DES TRANSITAIRES --------------------
        ReDim COLS(9)
        ' The forwarding-agent grid has ten slots (0 to 9). Two hidden numeric keys come first:
        ' INDEX and IDFORWARDAGENT.
        COLS(FPS_COL_VENDOR_FORWARDAGENT_INDEX).HeaderText = "INDEX"
        COLS(FPS_COL_VENDOR_FORWARDAGENT_INDEX).Width = FPS_COLWIDTH_ID
        COLS(FPS_COL_VENDOR_FORWARDAGENT_INDEX).Visible = False
        COLS(FPS_COL_VENDOR_FORWARDAGENT_INDEX).CellType = New NumberCellType()

        COLS(FPS_COL_VENDOR_FORWARDAGENT_IDFORWARDAGENT).HeaderText = "IDFORWARDAGENT"
        COLS(FPS_COL_VENDOR_FORWARDAGENT_IDFORWARDAGENT).Width = FPS_COLWIDTH_ID
        COLS(FPS_COL_VENDOR_FORWARDAGENT_IDFORWARDAGENT).Visible = False
        COLS(FPS_COL_VENDOR_FORWARDAGENT_IDFORWARDAGENT).CellType = New NumberCellType()

        COLS(FPS_COL_VENDOR_FORWARDAGENT_NAME).HeaderText = ressource.GetString("Header_Name")
        COLS(FPS_COL_VENDOR_FORWARDAGENT_NAME).Width = FPS_COLWIDTH_THIRD
        COLS(FPS_COL_VENDOR_FORWARDAGENT_NAME).Visible = FPS_COL_VENDOR_FORWARDAGENT_NAME_VISIBLE
        COLS(FPS_COL_VENDOR_FORWARDAGENT_NAME).CellType = New TextCellType()
        COLS(FPS_COL_VENDOR_FORWARDAGENT_NAME).HAlign = CellHorizontalAlignment.Left
        COLS(FPS_COL_VENDOR_FORWARDAGENT_NAME).Locked = True

        COLS(FPS_COL_VENDOR_FORWARDAGENT_PHONE).HeaderText = ressource.GetString("Header_Phone")
        COLS(FPS_COL_VENDOR_FORWARDAGENT_PHONE).Width = FPS_COLWIDTH_PHONE
        COLS(FPS_COL_VENDOR_FORWARDAGENT_PHONE).Visible = FPS_COL_VENDOR_FORWARDAGENT_PHONE_VISIBLE
        COLS(FPS_COL_VENDOR_FORWARDAGENT_PHONE).CellType = New TextCellType()
        COLS(FPS_COL_VENDOR_FORWARDAGENT_PHONE).HAlign = CellHorizontalAlignment.Left
        COLS(FPS_COL_VENDOR_FORWARDAGENT_PHONE).Locked = True

        COLS(FPS_COL_VENDOR_FORWARDAGENT_FAX).HeaderText = ressource.GetString("Header_Fax")
        COLS(FPS_COL_VENDOR_FORWARDAGENT_FAX).Width = FPS_COLWIDTH_PHONE
        COLS(FPS_COL_VENDOR_FORWARDAGENT_FAX).Visible = FPS_COL_VENDOR_FORWARDAGENT_FAX_VISIBLE
        COLS(FPS_COL_VENDOR_FORWARDAGENT_FAX).CellType = New TextCellType()
        COLS(FPS_COL_VENDOR_FORWARDAGENT_FAX).HAlign = CellHorizontalAlignment.Left
        COLS(FPS_COL_VENDOR_FORWARDAGENT_FAX).Locked = True

        COLS(FPS_COL_VENDOR_FORWARDAGENT_MAIL).HeaderText = ressource.GetString("Header_Mail")
        COLS(FPS_COL_VENDOR_FORWARDAGENT_MAIL).Width = FPS_COLWIDTH_MAIL
        COLS(FPS_COL_VENDOR_FORWARDAGENT_MAIL).Visible = FPS_COL_VENDOR_FORWARDAGENT_MAIL_VISIBLE
        COLS(FPS_COL_VENDOR_FORWARDAGENT_MAIL).CellType = New TextCellType()
        COLS(FPS_COL_VENDOR_FORWARDAGENT_MAIL).HAlign = CellHorizontalAlignment.Left
        COLS(FPS_COL_VENDOR_FORWARDAGENT_MAIL).Locked = True

        COLS(FPS_COL_VENDOR_FORWARDAGENT_CITY).HeaderText = ressource.GetString("Header_City")
        COLS(FPS_COL_VENDOR_FORWARDAGENT_CITY).Width = FPS_COLWIDTH_CITY
        COLS(FPS_COL_VENDOR_FORWARDAGENT_CITY).Visible = FPS_COL_VENDOR_FORWARDAGENT_CITY_VISIBLE
        COLS(FPS_COL_VENDOR_FORWARDAGENT_CITY).CellType = New TextCellType()
        COLS(FPS_COL_VENDOR_FORWARDAGENT_CITY).HAlign = CellHorizontalAlignment.Left
        COLS(FPS_COL_VENDOR_FORWARDAGENT_CITY).Locked = True

        ' Account uses GeneralCellType rather than TextCellType, and is right-aligned and locked,
        ' so its value cannot be typed into the cell.
        COLS(FPS_COL_VENDOR_FORWARDAGENT_ACCOUNT).HeaderText = ressource.GetString("Header_Account")
        COLS(FPS_COL_VENDOR_FORWARDAGENT_ACCOUNT).Width = FPS_COLWIDTH_ACCOUNT
        COLS(FPS_COL_VENDOR_FORWARDAGENT_ACCOUNT).Visible = FPS_COL_VENDOR_FORWARDAGENT_ACCOUNT_VISIBLE
        COLS(FPS_COL_VENDOR_FORWARDAGENT_ACCOUNT).CellType = New GeneralCellType()
        COLS(FPS_COL_VENDOR_FORWARDAGENT_ACCOUNT).HAlign = CellHorizontalAlignment.Right
        COLS(FPS_COL_VENDOR_FORWARDAGENT_ACCOUNT).Locked = True

        ' A dedicated ButtonCellType with the caption "..." is made for the account button column.
        ' It is a separate instance from the price list's button further down, so changing one
        ' caption leaves the other as it is.
        Dim btnTemp As New ButtonCellType
        btnTemp.Text = "..."
        ' The button column's header is empty; the account header is spanned over two columns
        ' after InitSpread, further down.
        COLS(FPS_COL_VENDOR_FORWARDAGENT_ACCOUNT_BUTTON).HeaderText = ""
        COLS(FPS_COL_VENDOR_FORWARDAGENT_ACCOUNT_BUTTON).Width = FPS_COLWIDTH_BUTTON
        ' The button column takes the account column's visibility flag, so hiding the account
        ' column also hides its button.
        COLS(FPS_COL_VENDOR_FORWARDAGENT_ACCOUNT_BUTTON).Visible = FPS_COL_VENDOR_FORWARDAGENT_ACCOUNT_VISIBLE
        COLS(FPS_COL_VENDOR_FORWARDAGENT_ACCOUNT_BUTTON).CellType = btnTemp
        ' The button column is unlocked while the account cell it belongs with stays locked.
        COLS(FPS_COL_VENDOR_FORWARDAGENT_ACCOUNT_BUTTON).Locked = False

        ' The default checkbox is centered and unlocked, matching the site and contact grids.
        COLS(FPS_COL_VENDOR_FORWARDAGENT_DEFAULT).HeaderText = ressource.GetString("Header_Default")
        COLS(FPS_COL_VENDOR_FORWARDAGENT_DEFAULT).Width = FPS_COLWIDTH_DEFAULT
        COLS(FPS_COL_VENDOR_FORWARDAGENT_DEFAULT).Visible = FPS_COL_VENDOR_FORWARDAGENT_DEFAULT_VISIBLE
        COLS(FPS_COL_VENDOR_FORWARDAGENT_DEFAULT).CellType = New CheckBoxCellType()
        COLS(FPS_COL_VENDOR_FORWARDAGENT_DEFAULT).HAlign = CellHorizontalAlignment.Center
        COLS(FPS_COL_VENDOR_FORWARDAGENT_DEFAULT).Locked = False

        ' The forwarding-agent grid gets the same InitSpread arguments as the others; the sheet
        ' changes below are made after both calls, so they apply to the sheets those calls
        ' produce.
        InitSpread(FPS_FORWARDAGENT, COLS, 0, OperationMode.ExtendedSelect, 18, True)
        InitSpreadFiltre(FPS_FORWARDAGENT_FILTRE, COLS)
        ' Sets a Fixed text-tip policy on this grid; the price list gets the same setting further
        ' down.
        FPS_FORWARDAGENT.TextTipPolicy = TextTipPolicy.Fixed
        ' The account header cell in header row 0 spans two columns, so it also covers the next
        ' column. With the button column's header text empty, a single account caption heads both.
        Me.FPS_FORWARDAGENT_Sheet1.ColumnHeader.Cells(0, FPS_COL_VENDOR_FORWARDAGENT_ACCOUNT).ColumnSpan = 2
        ' The filter grid repeats the same two-column span on its row 0, so its filter cells stay
        ' aligned with the main grid's headers.
        Me.FPS_FORWARDAGENT_FILTRE_Sheet1.Cells(0, FPS_COL_VENDOR_FORWARDAGENT_ACCOUNT).ColumnSpan = 2
        ' Locking the account column of the filter grid means no filter value can be typed for the
        ' account.
        Me.FPS_FORWARDAGENT_FILTRE_Sheet1.Columns(FPS_COL_VENDOR_FORWARDAGENT_ACCOUNT).Locked = True


        '--------------------------------------------------------------------
        '--------------- INITIALISATION REPRESENTED_BY-----------------------
        ReDim COLS(3)
        ' Four slots (0 to 3): two hidden numeric keys, INDEX and IDVENDOR, followed by the
        ' visible code and name.
        COLS(FPS_COL_VENDOR_REPRESENTED_BY_INDEX).HeaderText = "INDEX"
        COLS(FPS_COL_VENDOR_REPRESENTED_BY_INDEX).Width = FPS_COLWIDTH_ID
        COLS(FPS_COL_VENDOR_REPRESENTED_BY_INDEX).Visible = False
        COLS(FPS_COL_VENDOR_REPRESENTED_BY_INDEX).CellType = New NumberCellType()

        COLS(FPS_COL_VENDOR_REPRESENTED_BY_IDVENDOR).HeaderText = "IDVENDOR"
        COLS(FPS_COL_VENDOR_REPRESENTED_BY_IDVENDOR).Width = FPS_COLWIDTH_ID
        COLS(FPS_COL_VENDOR_REPRESENTED_BY_IDVENDOR).Visible = False
        COLS(FPS_COL_VENDOR_REPRESENTED_BY_IDVENDOR).CellType = New NumberCellType()

        ' Code and name use FPS_COLWIDTH_CODE and FPS_COLWIDTH_NAME here, not the
        ' FPS_COLWIDTH_THIRD width used for names in the site and forwarding-agent grids.
        COLS(FPS_COL_VENDOR_REPRESENTED_BY_CODE).HeaderText = ressource.GetString("Header_Code")
        COLS(FPS_COL_VENDOR_REPRESENTED_BY_CODE).Width = FPS_COLWIDTH_CODE
        COLS(FPS_COL_VENDOR_REPRESENTED_BY_CODE).Visible = FPS_COL_VENDOR_REPRESENTED_BY_CODE_VISIBLE
        COLS(FPS_COL_VENDOR_REPRESENTED_BY_CODE).CellType = New TextCellType()
        COLS(FPS_COL_VENDOR_REPRESENTED_BY_CODE).HAlign = CellHorizontalAlignment.Left
        COLS(FPS_COL_VENDOR_REPRESENTED_BY_CODE).Locked = True

        COLS(FPS_COL_VENDOR_REPRESENTED_BY_NAME).HeaderText = ressource.GetString("Header_Name")
        COLS(FPS_COL_VENDOR_REPRESENTED_BY_NAME).Width = FPS_COLWIDTH_NAME
        COLS(FPS_COL_VENDOR_REPRESENTED_BY_NAME).Visible = FPS_COL_VENDOR_REPRESENTED_BY_NAME_VISIBLE
        COLS(FPS_COL_VENDOR_REPRESENTED_BY_NAME).CellType = New TextCellType()
        COLS(FPS_COL_VENDOR_REPRESENTED_BY_NAME).HAlign = CellHorizontalAlignment.Left
        COLS(FPS_COL_VENDOR_REPRESENTED_BY_NAME).Locked = True

        ' Both visible columns are locked, so entries in this grid are shown but not edited in the
        ' cell.
        InitSpread(FPS_REPRESENTED_BY, COLS, 0, OperationMode.ExtendedSelect, 18, True)
        InitSpreadFiltre(FPS_REPRESENTED_BY_FILTRE, COLS)

        '--------------------------------------------------------------------
        '--------------- INITIALISATION DISTRIBUTOR_FOR-----------------------
        ReDim COLS(3)
        ' The distributor-for layout has the same shape as the represented-by one, with its own
        ' index constants. The ReDim COLS(3) above still clears the earlier settings even though
        ' the size is unchanged.
        COLS(FPS_COL_VENDOR_DISTRIBUTOR_FOR_INDEX).HeaderText = "INDEX"
        COLS(FPS_COL_VENDOR_DISTRIBUTOR_FOR_INDEX).Width = FPS_COLWIDTH_ID
        COLS(FPS_COL_VENDOR_DISTRIBUTOR_FOR_INDEX).Visible = False
        COLS(FPS_COL_VENDOR_DISTRIBUTOR_FOR_INDEX).CellType = New NumberCellType()

        COLS(FPS_COL_VENDOR_DISTRIBUTOR_FOR_IDVENDOR).HeaderText = "IDVENDOR"
        COLS(FPS_COL_VENDOR_DISTRIBUTOR_FOR_IDVENDOR).Width = FPS_COLWIDTH_ID
        COLS(FPS_COL_VENDOR_DISTRIBUTOR_FOR_IDVENDOR).Visible = False
        COLS(FPS_COL_VENDOR_DISTRIBUTOR_FOR_IDVENDOR).CellType = New NumberCellType()

        COLS(FPS_COL_VENDOR_DISTRIBUTOR_FOR_CODE).HeaderText = ressource.GetString("Header_Code")
        COLS(FPS_COL_VENDOR_DISTRIBUTOR_FOR_CODE).Width = FPS_COLWIDTH_CODE
        COLS(FPS_COL_VENDOR_DISTRIBUTOR_FOR_CODE).Visible = FPS_COL_VENDOR_DISTRIBUTOR_FOR_CODE_VISIBLE
        COLS(FPS_COL_VENDOR_DISTRIBUTOR_FOR_CODE).CellType = New TextCellType()
        COLS(FPS_COL_VENDOR_DISTRIBUTOR_FOR_CODE).HAlign = CellHorizontalAlignment.Left
        COLS(FPS_COL_VENDOR_DISTRIBUTOR_FOR_CODE).Locked = True

        COLS(FPS_COL_VENDOR_DISTRIBUTOR_FOR_NAME).HeaderText = ressource.GetString("Header_Name")
        COLS(FPS_COL_VENDOR_DISTRIBUTOR_FOR_NAME).Width = FPS_COLWIDTH_NAME
        COLS(FPS_COL_VENDOR_DISTRIBUTOR_FOR_NAME).Visible = FPS_COL_VENDOR_DISTRIBUTOR_FOR_NAME_VISIBLE
        COLS(FPS_COL_VENDOR_DISTRIBUTOR_FOR_NAME).CellType = New TextCellType()
        COLS(FPS_COL_VENDOR_DISTRIBUTOR_FOR_NAME).HAlign = CellHorizontalAlignment.Left
        COLS(FPS_COL_VENDOR_DISTRIBUTOR_FOR_NAME).Locked = True

        ' Same grid and filter-grid pairing as the represented-by grid, using the four-slot array
        ' set just above.
        InitSpread(FPS_DISTRIBUTOR_FOR, COLS, 0, OperationMode.ExtendedSelect, 18, True)
        InitSpreadFiltre(FPS_DISTRIBUTOR_FOR_FILTRE, COLS)
        '--------------------------------------------------------------------
        '--------------- INITIALISATION DES Certification ------------------------
        ReDim COLS(7)
        ' The certification grid has eight slots (0 to 7). Three hidden numeric keys are mixed in
        ' with the visible columns: INDEX, IDCERTIFCODE and IDCOMPANYCERTIF.
        COLS(FPS_COL_VENDOR_CERTIFICATION_INDEX).HeaderText = "INDEX"
        COLS(FPS_COL_VENDOR_CERTIFICATION_INDEX).Width = FPS_COLWIDTH_ID
        COLS(FPS_COL_VENDOR_CERTIFICATION_INDEX).Visible = False
        COLS(FPS_COL_VENDOR_CERTIFICATION_INDEX).CellType = New NumberCellType()

        COLS(FPS_COL_VENDOR_CERTIFICATION_IDCERTIFCODE).HeaderText = "IDCERTIFCODE"
        COLS(FPS_COL_VENDOR_CERTIFICATION_IDCERTIFCODE).Width = FPS_COLWIDTH_ID
        COLS(FPS_COL_VENDOR_CERTIFICATION_IDCERTIFCODE).Visible = False
        COLS(FPS_COL_VENDOR_CERTIFICATION_IDCERTIFCODE).CellType = New NumberCellType()


        COLS(FPS_COL_VENDOR_CERTIFICATION_CERTIFCODE).HeaderText = ressource.GetString("Header_CertifCode")
        COLS(FPS_COL_VENDOR_CERTIFICATION_CERTIFCODE).Width = FPS_COLWIDTH_CERTIFCODE
        COLS(FPS_COL_VENDOR_CERTIFICATION_CERTIFCODE).Visible = FPS_COL_VENDOR_CERTIFICATION_CERTIFCODE_VISIBLE
        COLS(FPS_COL_VENDOR_CERTIFICATION_CERTIFCODE).CellType = New TextCellType()
        COLS(FPS_COL_VENDOR_CERTIFICATION_CERTIFCODE).HAlign = CellHorizontalAlignment.Left
        COLS(FPS_COL_VENDOR_CERTIFICATION_CERTIFCODE).Locked = True

        COLS(FPS_COL_VENDOR_CERTIFICATION_IDCOMPANYCERTIF).HeaderText = "IDCOMPANYCERTIF"
        COLS(FPS_COL_VENDOR_CERTIFICATION_IDCOMPANYCERTIF).Width = FPS_COLWIDTH_ID
        COLS(FPS_COL_VENDOR_CERTIFICATION_IDCOMPANYCERTIF).Visible = False
        COLS(FPS_COL_VENDOR_CERTIFICATION_IDCOMPANYCERTIF).CellType = New NumberCellType()


        COLS(FPS_COL_VENDOR_CERTIFICATION_CERTIFTYPE).HeaderText = ressource.GetString("Header_CertifType")
        COLS(FPS_COL_VENDOR_CERTIFICATION_CERTIFTYPE).Width = FPS_COLWIDTH_CERTIFTYPE
        COLS(FPS_COL_VENDOR_CERTIFICATION_CERTIFTYPE).Visible = FPS_COL_VENDOR_CERTIFICATION_CERTIFTYPE_VISIBLE
        COLS(FPS_COL_VENDOR_CERTIFICATION_CERTIFTYPE).CellType = New TextCellType()
        COLS(FPS_COL_VENDOR_CERTIFICATION_CERTIFTYPE).HAlign = CellHorizontalAlignment.Left
        COLS(FPS_COL_VENDOR_CERTIFICATION_CERTIFTYPE).Locked = True

        COLS(FPS_COL_VENDOR_CERTIFICATION_START_DATE).HeaderText = ressource.GetString("Header_StartDate")
        COLS(FPS_COL_VENDOR_CERTIFICATION_START_DATE).Width = FPS_COLWIDTH_DATE
        COLS(FPS_COL_VENDOR_CERTIFICATION_START_DATE).Visible = FPS_COL_VENDOR_CERTIFICATION_START_DATE_VISIBLE
        ' DateTimeCell comes from a member rather than a New instance. The same member supplies
        ' every date column in this method: start and end date here, then the RFQ, PO, price-date,
        ' invoice-date and payment-date columns.
        COLS(FPS_COL_VENDOR_CERTIFICATION_START_DATE).CellType = DateTimeCell
        COLS(FPS_COL_VENDOR_CERTIFICATION_START_DATE).HAlign = CellHorizontalAlignment.Left
        ' Start date, end date and comment are unlocked, so validity dates and notes can be edited
        ' in place while code and type stay locked.
        COLS(FPS_COL_VENDOR_CERTIFICATION_START_DATE).Locked = False

        COLS(FPS_COL_VENDOR_CERTIFICATION_END_DATE).HeaderText = ressource.GetString("Header_EndDate")
        COLS(FPS_COL_VENDOR_CERTIFICATION_END_DATE).Width = FPS_COLWIDTH_DATE
        COLS(FPS_COL_VENDOR_CERTIFICATION_END_DATE).Visible = FPS_COL_VENDOR_CERTIFICATION_END_DATE_VISIBLE
        COLS(FPS_COL_VENDOR_CERTIFICATION_END_DATE).CellType = DateTimeCell
        COLS(FPS_COL_VENDOR_CERTIFICATION_END_DATE).HAlign = CellHorizontalAlignment.Left
        COLS(FPS_COL_VENDOR_CERTIFICATION_END_DATE).Locked = False

        COLS(FPS_COL_VENDOR_CERTIFICATION_COMMENT).HeaderText = ressource.GetString("Header_Comment")
        COLS(FPS_COL_VENDOR_CERTIFICATION_COMMENT).Width = FPS_COLWIDTH_COMMENT
        COLS(FPS_COL_VENDOR_CERTIFICATION_COMMENT).Visible = FPS_COL_VENDOR_CERTIFICATION_COMMENT_VISIBLE
        COLS(FPS_COL_VENDOR_CERTIFICATION_COMMENT).CellType = New TextCellType()
        COLS(FPS_COL_VENDOR_CERTIFICATION_COMMENT).HAlign = CellHorizontalAlignment.Left
        COLS(FPS_COL_VENDOR_CERTIFICATION_COMMENT).Locked = False

        ' The filter grid is built from the eight-slot certification array before it is
        ' re-dimensioned for the RFQ grid.
        InitSpread(FPS_CERTIFICATION, COLS, 0, OperationMode.ExtendedSelect, 18, True)
        InitSpreadFiltre(FPS_CERTIFICATION_FILTRE, COLS)

        '--------------------------------------------------------------------
        '--------------- INITIALISATION DES DEVIS ------------------------
        ReDim COLS(9)
        ' The RFQ grid has ten slots (0 to 9). From this grid on, each column also records a field
        ' name in Champs, such as IDDEVISFOUR for the hidden key and NUMDOC for the number. The
        ' grids above set no Champs.
        COLS(FPS_COL_VENDOR_RFQ_IDRFQ).HeaderText = "IDRFQ"
        COLS(FPS_COL_VENDOR_RFQ_IDRFQ).Width = FPS_COLWIDTH_ID
        ' The hidden keys IDRFQ and IDSTATUS set HAlign but not Locked, so their lock state stays
        ' at the default.
        COLS(FPS_COL_VENDOR_RFQ_IDRFQ).Visible = False
        COLS(FPS_COL_VENDOR_RFQ_IDRFQ).CellType = New NumberCellType()
        COLS(FPS_COL_VENDOR_RFQ_IDRFQ).HAlign = CellHorizontalAlignment.Left
        COLS(FPS_COL_VENDOR_RFQ_IDRFQ).Champs = "IDDEVISFOUR"
        COLS(FPS_COL_VENDOR_RFQ_IDSTATUS).HeaderText = "IDSTATUS"
        COLS(FPS_COL_VENDOR_RFQ_IDSTATUS).Width = FPS_COLWIDTH_ID
        COLS(FPS_COL_VENDOR_RFQ_IDSTATUS).Visible = False
        COLS(FPS_COL_VENDOR_RFQ_IDSTATUS).CellType = New NumberCellType()
        COLS(FPS_COL_VENDOR_RFQ_IDSTATUS).HAlign = CellHorizontalAlignment.Left
        COLS(FPS_COL_VENDOR_RFQ_IDSTATUS).Champs = "IDSTATUT"
        COLS(FPS_COL_VENDOR_RFQ_NUMBER).HeaderText = ressource.GetString("Header_Number")
        COLS(FPS_COL_VENDOR_RFQ_NUMBER).Width = FPS_COLWIDTH_NUMDOC
        COLS(FPS_COL_VENDOR_RFQ_NUMBER).Visible = FPS_COL_VENDOR_RFQ_NUMBER_VISIBLE
        COLS(FPS_COL_VENDOR_RFQ_NUMBER).CellType = New TextCellType()
        COLS(FPS_COL_VENDOR_RFQ_NUMBER).HAlign = CellHorizontalAlignment.Left
        ' Every visible RFQ column is locked, so this grid is display-only in the cell.
        COLS(FPS_COL_VENDOR_RFQ_NUMBER).Locked = True
        COLS(FPS_COL_VENDOR_RFQ_NUMBER).Champs = "NUMDOC"
        COLS(FPS_COL_VENDOR_RFQ_VENDORREF).HeaderText = ressource.GetString("Header_VendorRef")
        COLS(FPS_COL_VENDOR_RFQ_VENDORREF).Width = FPS_COLWIDTH_NUMDOC
        COLS(FPS_COL_VENDOR_RFQ_VENDORREF).Visible = FPS_COL_VENDOR_RFQ_VENDORREF_VISIBLE
        COLS(FPS_COL_VENDOR_RFQ_VENDORREF).CellType = New TextCellType()
        COLS(FPS_COL_VENDOR_RFQ_VENDORREF).HAlign = CellHorizontalAlignment.Left
        COLS(FPS_COL_VENDOR_RFQ_VENDORREF).Locked = True
        COLS(FPS_COL_VENDOR_RFQ_VENDORREF).Champs = "REFFOUR"
        COLS(FPS_COL_VENDOR_RFQ_DATE).HeaderText = ressource.GetString("Header_Date")
        COLS(FPS_COL_VENDOR_RFQ_DATE).Width = FPS_COLWIDTH_DATE
        COLS(FPS_COL_VENDOR_RFQ_DATE).Visible = FPS_COL_VENDOR_RFQ_DATE_VISIBLE
        COLS(FPS_COL_VENDOR_RFQ_DATE).CellType = DateTimeCell
        COLS(FPS_COL_VENDOR_RFQ_DATE).HAlign = CellHorizontalAlignment.Left
        COLS(FPS_COL_VENDOR_RFQ_DATE).Locked = True
        COLS(FPS_COL_VENDOR_RFQ_DATE).Champs = "DATEDEVIS"
        COLS(FPS_COL_VENDOR_RFQ_AMOUNT).HeaderText = ressource.GetString("Header_Amount")
        COLS(FPS_COL_VENDOR_RFQ_AMOUNT).Width = FPS_COLWIDTH_PRICE
        COLS(FPS_COL_VENDOR_RFQ_AMOUNT).Visible = FPS_COL_VENDOR_RFQ_AMOUNT_VISIBLE
        ' PriceCell comes from a member, like DateTimeCell. It also formats the PO amount, the
        ' price-list unit price, and the invoice amount and total paid. Amounts are right-aligned,
        ' unlike the text columns.
        COLS(FPS_COL_VENDOR_RFQ_AMOUNT).CellType = PriceCell
        COLS(FPS_COL_VENDOR_RFQ_AMOUNT).HAlign = CellHorizontalAlignment.Right
        COLS(FPS_COL_VENDOR_RFQ_AMOUNT).Locked = True
        COLS(FPS_COL_VENDOR_RFQ_AMOUNT).Champs = "MONTANT"
        COLS(FPS_COL_VENDOR_RFQ_CURRENCY).HeaderText = ressource.GetString("Header_Currency")
        COLS(FPS_COL_VENDOR_RFQ_CURRENCY).Width = FPS_COLWIDTH_CURRENCY
        COLS(FPS_COL_VENDOR_RFQ_CURRENCY).Visible = FPS_COL_VENDOR_RFQ_CURRENCY_VISIBLE
        COLS(FPS_COL_VENDOR_RFQ_CURRENCY).CellType = New TextCellType()
        COLS(FPS_COL_VENDOR_RFQ_CURRENCY).HAlign = CellHorizontalAlignment.Left
        COLS(FPS_COL_VENDOR_RFQ_CURRENCY).Locked = True
        COLS(FPS_COL_VENDOR_RFQ_CURRENCY).Champs = "DEVISE"
        COLS(FPS_COL_VENDOR_RFQ_PRIORITYLEVEL).HeaderText = ressource.GetString("Header_PriorityLevel")
        COLS(FPS_COL_VENDOR_RFQ_PRIORITYLEVEL).Width = FPS_COLWIDTH_PRIORITY
        COLS(FPS_COL_VENDOR_RFQ_PRIORITYLEVEL).Visible = FPS_COL_VENDOR_RFQ_PRIORITYLEVEL_VISIBLE
        COLS(FPS_COL_VENDOR_RFQ_PRIORITYLEVEL).CellType = New TextCellType()
        COLS(FPS_COL_VENDOR_RFQ_PRIORITYLEVEL).HAlign = CellHorizontalAlignment.Left
        COLS(FPS_COL_VENDOR_RFQ_PRIORITYLEVEL).Locked = True
        COLS(FPS_COL_VENDOR_RFQ_PRIORITYLEVEL).Champs = "CRITICITE"
        COLS(FPS_COL_VENDOR_RFQ_STATUS).HeaderText = ressource.GetString("Header_Status")
        COLS(FPS_COL_VENDOR_RFQ_STATUS).Width = FPS_COLWIDTH_STATUS
        COLS(FPS_COL_VENDOR_RFQ_STATUS).Visible = FPS_COL_VENDOR_RFQ_STATUS_VISIBLE
        COLS(FPS_COL_VENDOR_RFQ_STATUS).CellType = New TextCellType()
        COLS(FPS_COL_VENDOR_RFQ_STATUS).HAlign = CellHorizontalAlignment.Left
        COLS(FPS_COL_VENDOR_RFQ_STATUS).Locked = True
        COLS(FPS_COL_VENDOR_RFQ_STATUS).Champs = "STATUT"
        COLS(FPS_COL_VENDOR_RFQ_PO_NUMBER).HeaderText = ressource.GetString("Header_OrderNumber")
        COLS(FPS_COL_VENDOR_RFQ_PO_NUMBER).Width = FPS_COLWIDTH_NUMDOC
        COLS(FPS_COL_VENDOR_RFQ_PO_NUMBER).Visible = FPS_COL_VENDOR_RFQ_PO_NUMBER_VISIBLE
        COLS(FPS_COL_VENDOR_RFQ_PO_NUMBER).CellType = New TextCellType()
        COLS(FPS_COL_VENDOR_RFQ_PO_NUMBER).HAlign = CellHorizontalAlignment.Left
        COLS(FPS_COL_VENDOR_RFQ_PO_NUMBER).Locked = True
        COLS(FPS_COL_VENDOR_RFQ_PO_NUMBER).Champs = "CMDFOUR"
        ' Grid and filter grid both take the ten-slot RFQ array, matching the Champs names to the
        ' same column positions in each.
        InitSpread(FPS_RFQ, COLS, 0, OperationMode.ExtendedSelect, 18, True)
        InitSpreadFiltre(FPS_RFQ_FILTRE, COLS)
        '--------------------------------------------------------------------
        '--------------- INITIALISATION DES BDC ------------------------
        ReDim COLS(8)
        ' The PO grid has nine slots (0 to 8). Its layout matches the RFQ one without the trailing
        ' order-number column, with IDCMDFOUR as the key field and DATECMD as the date field.
        COLS(FPS_COL_VENDOR_PO_IDPO).HeaderText = "IDPO"
        COLS(FPS_COL_VENDOR_PO_IDPO).Width = FPS_COLWIDTH_ID
        COLS(FPS_COL_VENDOR_PO_IDPO).Visible = False
        COLS(FPS_COL_VENDOR_PO_IDPO).CellType = New NumberCellType()
        COLS(FPS_COL_VENDOR_PO_IDPO).HAlign = CellHorizontalAlignment.Left
        COLS(FPS_COL_VENDOR_PO_IDPO).Champs = "IDCMDFOUR"
        COLS(FPS_COL_VENDOR_PO_IDSTATUS).HeaderText = "IDSTATUS"
        COLS(FPS_COL_VENDOR_PO_IDSTATUS).Width = FPS_COLWIDTH_ID
        COLS(FPS_COL_VENDOR_PO_IDSTATUS).Visible = False
        COLS(FPS_COL_VENDOR_PO_IDSTATUS).CellType = New NumberCellType()
        COLS(FPS_COL_VENDOR_PO_IDSTATUS).HAlign = CellHorizontalAlignment.Left
        COLS(FPS_COL_VENDOR_PO_IDSTATUS).Champs = "IDSTATUT"
        COLS(FPS_COL_VENDOR_PO_NUMBER).HeaderText = ressource.GetString("Header_Number")
        COLS(FPS_COL_VENDOR_PO_NUMBER).Width = FPS_COLWIDTH_NUMDOC
        COLS(FPS_COL_VENDOR_PO_NUMBER).Visible = FPS_COL_VENDOR_PO_NUMBER_VISIBLE
        COLS(FPS_COL_VENDOR_PO_NUMBER).CellType = New TextCellType()
        COLS(FPS_COL_VENDOR_PO_NUMBER).HAlign = CellHorizontalAlignment.Left
        ' As in the RFQ grid, every visible PO column is locked.
        COLS(FPS_COL_VENDOR_PO_NUMBER).Locked = True
        COLS(FPS_COL_VENDOR_PO_NUMBER).Champs = "NUMDOC"
        COLS(FPS_COL_VENDOR_PO_VENDORREF).HeaderText = ressource.GetString("Header_VendorRef")
        COLS(FPS_COL_VENDOR_PO_VENDORREF).Width = FPS_COLWIDTH_NUMDOC
        COLS(FPS_COL_VENDOR_PO_VENDORREF).Visible = FPS_COL_VENDOR_PO_VENDORREF_VISIBLE
        COLS(FPS_COL_VENDOR_PO_VENDORREF).CellType = New TextCellType()
        COLS(FPS_COL_VENDOR_PO_VENDORREF).HAlign = CellHorizontalAlignment.Left
        COLS(FPS_COL_VENDOR_PO_VENDORREF).Locked = True
        COLS(FPS_COL_VENDOR_PO_VENDORREF).Champs = "REFFOUR"
        COLS(FPS_COL_VENDOR_PO_DATE).HeaderText = ressource.GetString("Header_Date")
        COLS(FPS_COL_VENDOR_PO_DATE).Width = FPS_COLWIDTH_DATE
        COLS(FPS_COL_VENDOR_PO_DATE).Visible = FPS_COL_VENDOR_PO_DATE_VISIBLE
        COLS(FPS_COL_VENDOR_PO_DATE).CellType = DateTimeCell
        COLS(FPS_COL_VENDOR_PO_DATE).HAlign = CellHorizontalAlignment.Left
        COLS(FPS_COL_VENDOR_PO_DATE).Locked = True
        COLS(FPS_COL_VENDOR_PO_DATE).Champs = "DATECMD"
        COLS(FPS_COL_VENDOR_PO_AMOUNT).HeaderText = ressource.GetString("Header_Amount")
        COLS(FPS_COL_VENDOR_PO_AMOUNT).Width = FPS_COLWIDTH_PRICE
        COLS(FPS_COL_VENDOR_PO_AMOUNT).Visible = FPS_COL_VENDOR_PO_AMOUNT_VISIBLE
        COLS(FPS_COL_VENDOR_PO_AMOUNT).CellType = PriceCell
        COLS(FPS_COL_VENDOR_PO_AMOUNT).HAlign = CellHorizontalAlignment.Right
        COLS(FPS_COL_VENDOR_PO_AMOUNT).Locked = True
        COLS(FPS_COL_VENDOR_PO_AMOUNT).Champs = "MONTANT"
        COLS(FPS_COL_VENDOR_PO_CURRENCY).HeaderText = ressource.GetString("Header_Currency")
        COLS(FPS_COL_VENDOR_PO_CURRENCY).Width = FPS_COLWIDTH_CURRENCY
        COLS(FPS_COL_VENDOR_PO_CURRENCY).Visible = FPS_COL_VENDOR_PO_CURRENCY_VISIBLE
        COLS(FPS_COL_VENDOR_PO_CURRENCY).CellType = New TextCellType()
        COLS(FPS_COL_VENDOR_PO_CURRENCY).HAlign = CellHorizontalAlignment.Left
        COLS(FPS_COL_VENDOR_PO_CURRENCY).Locked = True
        COLS(FPS_COL_VENDOR_PO_CURRENCY).Champs = "DEVISE"
        COLS(FPS_COL_VENDOR_PO_PRIORITYLEVEL).HeaderText = ressource.GetString("Header_PriorityLevel")
        COLS(FPS_COL_VENDOR_PO_PRIORITYLEVEL).Width = FPS_COLWIDTH_PRIORITY
        COLS(FPS_COL_VENDOR_PO_PRIORITYLEVEL).Visible = FPS_COL_VENDOR_PO_PRIORITYLEVEL_VISIBLE
        COLS(FPS_COL_VENDOR_PO_PRIORITYLEVEL).CellType = New TextCellType()
        COLS(FPS_COL_VENDOR_PO_PRIORITYLEVEL).HAlign = CellHorizontalAlignment.Left
        COLS(FPS_COL_VENDOR_PO_PRIORITYLEVEL).Locked = True
        COLS(FPS_COL_VENDOR_PO_PRIORITYLEVEL).Champs = "CRITICITE"
        COLS(FPS_COL_VENDOR_PO_STATUS).HeaderText = ressource.GetString("Header_Status")
        COLS(FPS_COL_VENDOR_PO_STATUS).Width = FPS_COLWIDTH_STATUS
        COLS(FPS_COL_VENDOR_PO_STATUS).Visible = FPS_COL_VENDOR_PO_STATUS_VISIBLE
        COLS(FPS_COL_VENDOR_PO_STATUS).CellType = New TextCellType()
        COLS(FPS_COL_VENDOR_PO_STATUS).HAlign = CellHorizontalAlignment.Left
        COLS(FPS_COL_VENDOR_PO_STATUS).Locked = True
        COLS(FPS_COL_VENDOR_PO_STATUS).Champs = "STATUT"
        ' Grid and filter grid take the nine-slot PO array; the ReDim below then gives fourteen
        ' slots for the price list.
        InitSpread(FPS_PO, COLS, 0, OperationMode.ExtendedSelect, 18, True)
        InitSpreadFiltre(FPS_PO_FILTRE, COLS)

        '--------------------------------------------------------------------
        '--------------- INITIALISATION PRICELIST ------------------------
        ReDim COLS(13)
        ' The price list has fourteen slots (0 to 13), the largest layout in this method. Unlike
        ' the document grids, ten of its columns are unlocked for direct editing.
        COLS(FPS_COL_VENDOR_PRICELIST_INDEX).HeaderText = "INDEX"
        COLS(FPS_COL_VENDOR_PRICELIST_INDEX).Width = FPS_COLWIDTH_ID
        COLS(FPS_COL_VENDOR_PRICELIST_INDEX).Visible = False
        COLS(FPS_COL_VENDOR_PRICELIST_INDEX).CellType = New NumberCellType()
        COLS(FPS_COL_VENDOR_PRICELIST_PN).HeaderText = ressource.GetString("Header_PartNumber")
        COLS(FPS_COL_VENDOR_PRICELIST_PN).Width = FPS_COLWIDTH_PN
        COLS(FPS_COL_VENDOR_PRICELIST_PN).Visible = FPS_COL_VENDOR_PRICELIST_PN_VISIBLE
        COLS(FPS_COL_VENDOR_PRICELIST_PN).CellType = New TextCellType()
        COLS(FPS_COL_VENDOR_PRICELIST_PN).HAlign = CellHorizontalAlignment.Left
        COLS(FPS_COL_VENDOR_PRICELIST_PN).Locked = True
        COLS(FPS_COL_VENDOR_PRICELIST_DESC).HeaderText = ressource.GetString("Header_Description")
        COLS(FPS_COL_VENDOR_PRICELIST_DESC).Width = FPS_COLWIDTH_DESCRIPTION
        COLS(FPS_COL_VENDOR_PRICELIST_DESC).Visible = FPS_COL_VENDOR_PRICELIST_DESC_VISIBLE
        COLS(FPS_COL_VENDOR_PRICELIST_DESC).CellType = New TextCellType()
        COLS(FPS_COL_VENDOR_PRICELIST_DESC).HAlign = CellHorizontalAlignment.Left
        COLS(FPS_COL_VENDOR_PRICELIST_DESC).Locked = True
        ' Cond is unlocked text, the first of the editable price-list columns.
        COLS(FPS_COL_VENDOR_PRICELIST_COND).HeaderText = ressource.GetString("Header_Cond")
        COLS(FPS_COL_VENDOR_PRICELIST_COND).Width = FPS_COLWIDTH_CD
        COLS(FPS_COL_VENDOR_PRICELIST_COND).Visible = FPS_COL_VENDOR_PRICELIST_COND_VISIBLE
        COLS(FPS_COL_VENDOR_PRICELIST_COND).CellType = New TextCellType()
        COLS(FPS_COL_VENDOR_PRICELIST_COND).HAlign = CellHorizontalAlignment.Left
        COLS(FPS_COL_VENDOR_PRICELIST_COND).Locked = False
        ' Each whole-number column gets its own NumberCellType with DecimalPlaces set to 0, so a
        ' minimum quantity of 12.7 is displayed with no decimal places. Separate instances mean
        ' one column's format can change without touching the others.
        Dim cellTypeVendor_Pricelist_Qty As New NumberCellType
        cellTypeVendor_Pricelist_Qty.DecimalPlaces = 0
        COLS(FPS_COL_VENDOR_PRICELIST_MINQTY).HeaderText = ressource.GetString("Header_MinQty")
        COLS(FPS_COL_VENDOR_PRICELIST_MINQTY).Width = FPS_COLWIDTH_QTY
        COLS(FPS_COL_VENDOR_PRICELIST_MINQTY).Visible = FPS_COL_VENDOR_PRICELIST_MINQTY_VISIBLE
        COLS(FPS_COL_VENDOR_PRICELIST_MINQTY).CellType = cellTypeVendor_Pricelist_Qty
        COLS(FPS_COL_VENDOR_PRICELIST_MINQTY).HAlign = CellHorizontalAlignment.Left
        COLS(FPS_COL_VENDOR_PRICELIST_MINQTY).Locked = False
        Dim cellTypeVendor_Pricelist_MaxQty As New NumberCellType
        cellTypeVendor_Pricelist_MaxQty.DecimalPlaces = 0
        COLS(FPS_COL_VENDOR_PRICELIST_MAXQTY).HeaderText = ressource.GetString("Header_MaxQty")
        COLS(FPS_COL_VENDOR_PRICELIST_MAXQTY).Width = FPS_COLWIDTH_QTY
        COLS(FPS_COL_VENDOR_PRICELIST_MAXQTY).Visible = FPS_COL_VENDOR_PRICELIST_MAXQTY_VISIBLE
        COLS(FPS_COL_VENDOR_PRICELIST_MAXQTY).CellType = cellTypeVendor_Pricelist_MaxQty
        COLS(FPS_COL_VENDOR_PRICELIST_MAXQTY).HAlign = CellHorizontalAlignment.Left
        COLS(FPS_COL_VENDOR_PRICELIST_MAXQTY).Locked = False
        ' UOM is free text in the cell, unlocked, rather than a list.
        COLS(FPS_COL_VENDOR_PRICELIST_UOM).HeaderText = ressource.GetString("Header_UOM")
        COLS(FPS_COL_VENDOR_PRICELIST_UOM).Width = FPS_COLWIDTH_UOM
        COLS(FPS_COL_VENDOR_PRICELIST_UOM).Visible = FPS_COL_VENDOR_PRICELIST_UOM_VISIBLE
        COLS(FPS_COL_VENDOR_PRICELIST_UOM).CellType = New TextCellType()
        COLS(FPS_COL_VENDOR_PRICELIST_UOM).HAlign = CellHorizontalAlignment.Left
        COLS(FPS_COL_VENDOR_PRICELIST_UOM).Locked = False
        COLS(FPS_COL_VENDOR_PRICELIST_UNIT_PRICE).HeaderText = ressource.GetString("Header_UnitPrice")
        COLS(FPS_COL_VENDOR_PRICELIST_UNIT_PRICE).Width = FPS_COLWIDTH_PRICE
        COLS(FPS_COL_VENDOR_PRICELIST_UNIT_PRICE).Visible = FPS_COL_VENDOR_PRICELIST_UNIT_PRICE_VISIBLE
        COLS(FPS_COL_VENDOR_PRICELIST_UNIT_PRICE).CellType = PriceCell
        COLS(FPS_COL_VENDOR_PRICELIST_UNIT_PRICE).HAlign = CellHorizontalAlignment.Right
        COLS(FPS_COL_VENDOR_PRICELIST_UNIT_PRICE).Locked = False
        COLS(FPS_COL_VENDOR_PRICELIST_CURRENCY).HeaderText = ressource.GetString("Header_Currency")
        COLS(FPS_COL_VENDOR_PRICELIST_CURRENCY).Width = FPS_COLWIDTH_CURRENCY
        ' Currency takes the unit price's visibility flag, not one of its own, so it is shown or
        ' hidden together with the unit price.
        COLS(FPS_COL_VENDOR_PRICELIST_CURRENCY).Visible = FPS_COL_VENDOR_PRICELIST_UNIT_PRICE_VISIBLE
        COLS(FPS_COL_VENDOR_PRICELIST_CURRENCY).CellType = New TextCellType()
        COLS(FPS_COL_VENDOR_PRICELIST_CURRENCY).HAlign = CellHorizontalAlignment.Left
        COLS(FPS_COL_VENDOR_PRICELIST_CURRENCY).Locked = False
        ' Lead time is also shown as a whole number (DecimalPlaces set to 0) and has its own cell
        ' type instance.
        Dim cellTypeLeadTimeVendor As New NumberCellType
        cellTypeLeadTimeVendor.DecimalPlaces = 0
        COLS(FPS_COL_VENDOR_PRICELIST_LEAD_TIME).HeaderText = ressource.GetString("Header_LeadTime")
        COLS(FPS_COL_VENDOR_PRICELIST_LEAD_TIME).Width = FPS_COLWIDTH_LEADTIME
        COLS(FPS_COL_VENDOR_PRICELIST_LEAD_TIME).Visible = FPS_COL_VENDOR_PRICELIST_LEAD_TIME_VISIBLE
        COLS(FPS_COL_VENDOR_PRICELIST_LEAD_TIME).CellType = cellTypeLeadTimeVendor
        COLS(FPS_COL_VENDOR_PRICELIST_LEAD_TIME).HAlign = CellHorizontalAlignment.Left
        COLS(FPS_COL_VENDOR_PRICELIST_LEAD_TIME).Locked = False

        COLS(FPS_COL_VENDOR_PRICELIST_PRICE_DATE).HeaderText = ressource.GetString("Header_PriceDate")
        COLS(FPS_COL_VENDOR_PRICELIST_PRICE_DATE).Width = FPS_COLWIDTH_DATE
        COLS(FPS_COL_VENDOR_PRICELIST_PRICE_DATE).Visible = FPS_COL_VENDOR_PRICELIST_PRICE_DATE_VISIBLE
        COLS(FPS_COL_VENDOR_PRICELIST_PRICE_DATE).CellType = DateTimeCell
        COLS(FPS_COL_VENDOR_PRICELIST_PRICE_DATE).HAlign = CellHorizontalAlignment.Left
        COLS(FPS_COL_VENDOR_PRICELIST_PRICE_DATE).Locked = False
        ' MOQ has the same zero-decimal number format, in its own instance, and uses the same
        ' FPS_COLWIDTH_QTY width as the min and max quantities.
        Dim cellTypeMOQVendor As New NumberCellType
        cellTypeMOQVendor.DecimalPlaces = 0
        COLS(FPS_COL_VENDOR_PRICELIST_MOQ).HeaderText = ressource.GetString("Header_MOQ")
        COLS(FPS_COL_VENDOR_PRICELIST_MOQ).Width = FPS_COLWIDTH_QTY
        COLS(FPS_COL_VENDOR_PRICELIST_MOQ).Visible = FPS_COL_VENDOR_PRICELIST_MOQ_VISIBLE
        COLS(FPS_COL_VENDOR_PRICELIST_MOQ).CellType = cellTypeMOQVendor

        COLS(FPS_COL_VENDOR_PRICELIST_MOQ).HAlign = CellHorizontalAlignment.Left
        COLS(FPS_COL_VENDOR_PRICELIST_MOQ).Locked = False

        ' Certification is set visible with a literal True instead of a flag and is locked text.
        ' Its button column, also set visible with True, is the unlocked part.
        COLS(FPS_COL_VENDOR_PRICELIST_CERTIF).HeaderText = ressource.GetString("Header_Certification")
        COLS(FPS_COL_VENDOR_PRICELIST_CERTIF).Width = FPS_COLWIDTH_CERTIFICATION
        COLS(FPS_COL_VENDOR_PRICELIST_CERTIF).Visible = True
        COLS(FPS_COL_VENDOR_PRICELIST_CERTIF).CellType = New TextCellType()
        COLS(FPS_COL_VENDOR_PRICELIST_CERTIF).HAlign = CellHorizontalAlignment.Left
        COLS(FPS_COL_VENDOR_PRICELIST_CERTIF).Locked = True

        ' A second ButtonCellType with the caption "...", separate from btnTemp, serves the
        ' certification button column.
        Dim btn As New ButtonCellType
        btn.Text = "..."
        COLS(FPS_COL_VENDOR_PRICELIST_CERTIF_BUTTON).HeaderText = ""
        COLS(FPS_COL_VENDOR_PRICELIST_CERTIF_BUTTON).Width = FPS_COLWIDTH_BUTTON
        COLS(FPS_COL_VENDOR_PRICELIST_CERTIF_BUTTON).Visible = True

        COLS(FPS_COL_VENDOR_PRICELIST_CERTIF_BUTTON).CellType = btn
        COLS(FPS_COL_VENDOR_PRICELIST_CERTIF_BUTTON).Locked = False

        ' InitSpread and InitSpreadFiltre read the fourteen-slot array; the row-header and header
        ' changes below are made on the sheet that InitSpread leaves.
        InitSpread(FPS_PRICELIST, COLS, 0, OperationMode.ExtendedSelect, 18, True)
        InitSpreadFiltre(FPS_PRICELIST_FILTRE, COLS)
        ' The price-list row header gets a second column 20 wide, which is then hidden below, so
        ' the column exists but is not displayed.
        Me.FPS_PRICELIST_Sheet1.RowHeader.ColumnCount = 2
        Me.FPS_PRICELIST_Sheet1.RowHeader.Columns(1).Width = 20

        ' Header row 0 spans two columns from the certification column, as the account header does
        ' on the forwarding-agent grid. Unlike that grid, no matching span or lock is set on the
        ' filter grid here.
        Me.FPS_PRICELIST_Sheet1.ColumnHeader.Cells(0, FPS_COL_VENDOR_PRICELIST_CERTIF).ColumnSpan = 2

        Me.FPS_PRICELIST_Sheet1.RowHeader.Columns(1).Visible = False
        ' EditModeReplace makes typing into a cell replace its content instead of adding to it,
        ' which fits the many editable number and price columns of this grid.
        Me.FPS_PRICELIST.EditModeReplace = True
        ' Same Fixed text-tip policy as the forwarding-agent grid.
        Me.FPS_PRICELIST.TextTipPolicy = TextTipPolicy.Fixed

        '--------------------------------------------------------------------
        '--------------- INITIALISATION DES CATEGORIES DE COMPETENCE --------
        ReDim COLS(2)
        ' The category grid has three slots (0 to 2): the hidden IDCATEGORIE key, an unlocked
        ' checkbox with an empty header, and the locked category label from LIBELLE.
        COLS(FPS_COL_VENDOR_CATEGORY_IDCATEGORY).HeaderText = "IDCATEGORY"
        COLS(FPS_COL_VENDOR_CATEGORY_IDCATEGORY).Width = FPS_COLWIDTH_ID
        COLS(FPS_COL_VENDOR_CATEGORY_IDCATEGORY).Visible = False
        COLS(FPS_COL_VENDOR_CATEGORY_IDCATEGORY).CellType = New NumberCellType()
        COLS(FPS_COL_VENDOR_CATEGORY_IDCATEGORY).Champs = "IDCATEGORIE"

        ' The checkbox is the only unlocked column, so ticking categories is the one edit this
        ' grid offers.
        COLS(FPS_COL_VENDOR_CATEGORY_CHECK).HeaderText = ""
        COLS(FPS_COL_VENDOR_CATEGORY_CHECK).Width = FPS_COLWIDTH_DEFAULT
        COLS(FPS_COL_VENDOR_CATEGORY_CHECK).Visible = FPS_COL_VENDOR_CATEGORY_CHECK_VISIBLE
        COLS(FPS_COL_VENDOR_CATEGORY_CHECK).CellType = New CheckBoxCellType()
        COLS(FPS_COL_VENDOR_CATEGORY_CHECK).HAlign = CellHorizontalAlignment.Center
        COLS(FPS_COL_VENDOR_CATEGORY_CHECK).Locked = False

        COLS(FPS_COL_VENDOR_CATEGORY_LIBELLE).HeaderText = ressource.GetString("Header_Category")
        COLS(FPS_COL_VENDOR_CATEGORY_LIBELLE).Width = FPS_COLWIDTH_CATEGORY
        COLS(FPS_COL_VENDOR_CATEGORY_LIBELLE).Visible = FPS_COL_VENDOR_CATEGORY_LIBELLE_VISIBLE
        COLS(FPS_COL_VENDOR_CATEGORY_LIBELLE).CellType = New TextCellType()
        COLS(FPS_COL_VENDOR_CATEGORY_LIBELLE).Champs = "LIBELLE"
        COLS(FPS_COL_VENDOR_CATEGORY_LIBELLE).Locked = True

        ' No InitSpreadFiltre call follows, so the category grid has no filter grid; the array is
        ' re-dimensioned straight after.
        InitSpread(FPS_CATEGORY, COLS, 0, OperationMode.ExtendedSelect, 18, True)

        '--------------------------------------------------------------------
        '--------------- INITIALISATION DES FACTURES ------------------------
        ReDim COLS(8)
        ' The invoice grid has nine slots (0 to 8) and two dates: DATECAPTURED shown under Date
        ' and DATEECH under the date of payment.
        COLS(FPS_COL_VENDOR_INVOICE_IDINVOICE).HeaderText = "IDINVOICE"
        COLS(FPS_COL_VENDOR_INVOICE_IDINVOICE).Width = FPS_COLWIDTH_ID
        COLS(FPS_COL_VENDOR_INVOICE_IDINVOICE).Visible = False
        COLS(FPS_COL_VENDOR_INVOICE_IDINVOICE).CellType = New NumberCellType()
        COLS(FPS_COL_VENDOR_INVOICE_IDINVOICE).HAlign = CellHorizontalAlignment.Left
        COLS(FPS_COL_VENDOR_INVOICE_IDINVOICE).Champs = "IDFACTURE"
        COLS(FPS_COL_VENDOR_INVOICE_IDSTATUS).HeaderText = "IDSTATUS"
        COLS(FPS_COL_VENDOR_INVOICE_IDSTATUS).Width = FPS_COLWIDTH_ID
        COLS(FPS_COL_VENDOR_INVOICE_IDSTATUS).Visible = False
        COLS(FPS_COL_VENDOR_INVOICE_IDSTATUS).CellType = New NumberCellType()
        COLS(FPS_COL_VENDOR_INVOICE_IDSTATUS).HAlign = CellHorizontalAlignment.Left
        COLS(FPS_COL_VENDOR_INVOICE_IDSTATUS).Champs = "IDSTATUT"
        COLS(FPS_COL_VENDOR_INVOICE_NUMBER).HeaderText = ressource.GetString("Header_Number")
        COLS(FPS_COL_VENDOR_INVOICE_NUMBER).Width = FPS_COLWIDTH_NUMDOC
        COLS(FPS_COL_VENDOR_INVOICE_NUMBER).Visible = FPS_COL_VENDOR_INVOICE_NUMBER_VISIBLE
        COLS(FPS_COL_VENDOR_INVOICE_NUMBER).CellType = New TextCellType()
        COLS(FPS_COL_VENDOR_INVOICE_NUMBER).HAlign = CellHorizontalAlignment.Left
        COLS(FPS_COL_VENDOR_INVOICE_NUMBER).Locked = True
        COLS(FPS_COL_VENDOR_INVOICE_NUMBER).Champs = "NUMDOC"
        COLS(FPS_COL_VENDOR_INVOICE_DATE).HeaderText = ressource.GetString("Header_Date")
        COLS(FPS_COL_VENDOR_INVOICE_DATE).Width = FPS_COLWIDTH_DATE
        COLS(FPS_COL_VENDOR_INVOICE_DATE).Visible = FPS_COL_VENDOR_INVOICE_DATE_VISIBLE
        COLS(FPS_COL_VENDOR_INVOICE_DATE).CellType = DateTimeCell
        COLS(FPS_COL_VENDOR_INVOICE_DATE).HAlign = CellHorizontalAlignment.Left
        COLS(FPS_COL_VENDOR_INVOICE_DATE).Locked = True
        COLS(FPS_COL_VENDOR_INVOICE_DATE).Champs = "DATECAPTURED"
        COLS(FPS_COL_VENDOR_INVOICE_DATEOFPAYMENT).HeaderText = ressource.GetString("Header_DateOfPayment")
        COLS(FPS_COL_VENDOR_INVOICE_DATEOFPAYMENT).Width = FPS_COLWIDTH_DATE
        COLS(FPS_COL_VENDOR_INVOICE_DATEOFPAYMENT).Visible = FPS_COL_VENDOR_INVOICE_DATEOFPAYMENT_VISIBLE
        COLS(FPS_COL_VENDOR_INVOICE_DATEOFPAYMENT).CellType = DateTimeCell
        COLS(FPS_COL_VENDOR_INVOICE_DATEOFPAYMENT).HAlign = CellHorizontalAlignment.Left
        COLS(FPS_COL_VENDOR_INVOICE_DATEOFPAYMENT).Locked = True
        COLS(FPS_COL_VENDOR_INVOICE_DATEOFPAYMENT).Champs = "DATEECH"
        ' Amount (MONTANT) and total paid (TOTALPAYE) both use PriceCell and are right-aligned, so
        ' they show side by side in the same format.
        COLS(FPS_COL_VENDOR_INVOICE_AMOUNT).HeaderText = ressource.GetString("Header_Amount")
        COLS(FPS_COL_VENDOR_INVOICE_AMOUNT).Width = FPS_COLWIDTH_PRICE
        COLS(FPS_COL_VENDOR_INVOICE_AMOUNT).Visible = FPS_COL_VENDOR_INVOICE_AMOUNT_VISIBLE
        COLS(FPS_COL_VENDOR_INVOICE_AMOUNT).CellType = PriceCell
        COLS(FPS_COL_VENDOR_INVOICE_AMOUNT).HAlign = CellHorizontalAlignment.Right
        COLS(FPS_COL_VENDOR_INVOICE_AMOUNT).Locked = True
        COLS(FPS_COL_VENDOR_INVOICE_AMOUNT).Champs = "MONTANT"
        COLS(FPS_COL_VENDOR_INVOICE_TOTALPAID).HeaderText = ressource.GetString("Header_TotalPaid")
        COLS(FPS_COL_VENDOR_INVOICE_TOTALPAID).Width = FPS_COLWIDTH_PRICE
        COLS(FPS_COL_VENDOR_INVOICE_TOTALPAID).Visible = FPS_COL_VENDOR_INVOICE_TOTALPAID_VISIBLE
        COLS(FPS_COL_VENDOR_INVOICE_TOTALPAID).CellType = PriceCell
        COLS(FPS_COL_VENDOR_INVOICE_TOTALPAID).HAlign = CellHorizontalAlignment.Right
        COLS(FPS_COL_VENDOR_INVOICE_TOTALPAID).Locked = True
        COLS(FPS_COL_VENDOR_INVOICE_TOTALPAID).Champs = "TOTALPAYE"
        COLS(FPS_COL_VENDOR_INVOICE_CURRENCY).HeaderText = ressource.GetString("Header_Currency")
        COLS(FPS_COL_VENDOR_INVOICE_CURRENCY).Width = FPS_COLWIDTH_CURRENCY
        COLS(FPS_COL_VENDOR_INVOICE_CURRENCY).Visible = FPS_COL_VENDOR_INVOICE_CURRENCY_VISIBLE
        COLS(FPS_COL_VENDOR_INVOICE_CURRENCY).CellType = New TextCellType()
        COLS(FPS_COL_VENDOR_INVOICE_CURRENCY).HAlign = CellHorizontalAlignment.Left
        COLS(FPS_COL_VENDOR_INVOICE_CURRENCY).Locked = True
        COLS(FPS_COL_VENDOR_INVOICE_CURRENCY).Champs = "DEVISE"
        ' Status shows the STATUT text, while its numeric counterpart IDSTATUT sits in the hidden
        ' IDSTATUS column set above.
        COLS(FPS_COL_VENDOR_INVOICE_STATUS).HeaderText = ressource.GetString("Header_Status")
        COLS(FPS_COL_VENDOR_INVOICE_STATUS).Width = FPS_COLWIDTH_STATUS
        COLS(FPS_COL_VENDOR_INVOICE_STATUS).Visible = FPS_COL_VENDOR_INVOICE_STATUS_VISIBLE
        COLS(FPS_COL_VENDOR_INVOICE_STATUS).CellType = New TextCellType()
        COLS(FPS_COL_VENDOR_INVOICE_STATUS).HAlign = CellHorizontalAlignment.Left
        COLS(FPS_COL_VENDOR_INVOICE_STATUS).Locked = True
        COLS(FPS_COL_VENDOR_INVOICE_STATUS).Champs = "STATUT"
        ' This is the last grid. The array, now holding the nine invoice columns, feeds both the
        ' grid and its filter grid, and still holds that layout when the method ends.
        InitSpread(FPS_INVOICE, COLS, 0, OperationMode.ExtendedSelect, 18, True)
        InitSpreadFiltre(FPS_INVOICE_FILTRE, COLS)
    End Sub
#End Region
End Class
