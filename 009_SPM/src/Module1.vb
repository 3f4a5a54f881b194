Imports System.Resources
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports Microsoft.Win32
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

''' <summary>
''' Globals of the SPM client: the signed-in user, the main window, the settings key, the strings
''' and images, the server objects (web*) and the helpers the forms share. The start (main) fills
''' them; until then each object field is Nothing.
''' </summary>
Public Module Module1

#Region "Types"

    ''' <summary>
    ''' State of a line or a comment of a document. Nouveau and Modifie stand where a ModeOuverture
    ''' is asked (FRM_Address, FRM_Contact): Modifie = Modification (1), Nouveau = Creation (2).
    ''' </summary>
    Public Enum Etat
        Inchange = 0
        Modifie = 1
        Nouveau = 2
        Change = 3
    End Enum

    ''' <summary>
    ''' State of a folding group of columns, kept in the Tag of the header cell that carries the
    ''' group's button.
    ''' </summary>
    Public Enum EtatColonne
        Ferme = 0
        Ouvert = 1
    End Enum

    ''' <summary>
    ''' One column of a spread, as the forms describe it before InitSpreadDevisEtCommande or
    ''' InitSpreadFiltre lays it out. Champs is the field of the data source shown in the column.
    ''' </summary>
    Public Structure SpreadColumn
        Public HeaderText As String
        Public Width As Integer
        Public Champs As String
        Public Property CellType As FarPoint.Win.Spread.CellType.ICellType
        Public HAlign As FarPoint.Win.Spread.CellHorizontalAlignment
        Public Visible As Boolean
        Public Locked As Boolean
    End Structure

    ''' <summary>
    ''' An id and its label, for combo boxes (DisplayMember "Libelle", ValueMember "ID") and CSpreadCombo.
    ''' </summary>
    Public Structure ComboItem
        Public m_ID As Integer
        Public m_Libelle As String

        Public Sub New(ByVal ID As Integer, ByVal Libelle As String)
            m_ID = ID
            m_Libelle = Libelle
        End Sub

        Public ReadOnly Property ID() As Integer
            Get
                Return m_ID
            End Get
        End Property

        Public ReadOnly Property Libelle() As String
            Get
                Return m_Libelle
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return m_Libelle
        End Function
    End Structure

#End Region

#Region "Globales"

    Public ressource As ResourceManager
    Public images As ResourceManager
    Public User As TalvoVia.CUser
    Public m_MDI As MDI
    Public m_urlServer As String
    Public m_SPMRegistryKey As RegistryKey
    Public DonneesStandard As CDonneeStandard
    Public m_tick As Integer

    ' Objets serveur : les classes RS* de TalvoVia, en local ou par Remoting selon m_urlServer.
    Public webGeneralData As TalvoVia.RSGeneralData
    Public webCounter As TalvoVia.RSCounter
    Public webDocType As TalvoVia.RSDocType
    Public webRequisition As TalvoVia.RSRequisition
    Public webFreeRequest As TalvoVia.RSFreeRequest
    Public webPN As TalvoVia.RSPN
    Public webReceipt As TalvoVia.RSReceipt
    Public webPO As TalvoVia.RSPO
    Public webCoord As TalvoVia.RSCoord
    Public webVendor As TalvoVia.RSVendor
    Public webStore As TalvoVia.RSStore
    Public webCustomer As TalvoVia.RSCustomer
    Public webDelivery As TalvoVia.RSDelivery
    Public webRFQ As TalvoVia.RSRFQ
    Public webCustomerInvoice As TalvoVia.RSCustomerInvoice
    Public webSite As TalvoVia.RSSite
    Public webVendorInvoice As TalvoVia.RSVendorInvoice
    Public webContact As TalvoVia.RSContact
    Public webForwardAgent As TalvoVia.RSForwardAgent
    Public webQuotation As TalvoVia.RSQuotation
    Public webWO As TalvoVia.RSWO
    Public webPays As TalvoVia.RSPays
    Public webUser As TalvoVia.RSUser
    Public webPersonnalData As TalvoVia.RSPersonnalData
    Public webGroup As TalvoVia.RSGroup
    Public webRate As TalvoVia.RSRate
    Public webErrorInfo As TalvoVia.RSErrorInfo
    Public webRepairQuot As TalvoVia.RSRepairQuot
    Public webRepairRequisition As TalvoVia.RSRepairRequisition

    ' Bordures des lignes de groupe des spreads de documents.
    Public BordureFineTop As New FarPoint.Win.LineBorder(Color.Gray, 1, False, True, False, False)
    Public BordureMoyenneTop As New FarPoint.Win.LineBorder(Color.Black, 2, False, True, False, False)

    ' Types de cellule partagés : prix et dates au format de l'application.
    Public PriceCell As New NumberCellType With {.DecimalPlaces = 2}
    Public DateCell As New DateTimeCellType With {.DateTimeFormat = DateTimeFormat.UserDefined, .UserDefinedFormat = "dd/MM/yyyy"}
    Public DateTimeCell As New DateTimeCellType With {.DateTimeFormat = DateTimeFormat.UserDefined, .UserDefinedFormat = "dd/MM/yyyy HH:mm"}

    Public m_NbAttente As Integer

#End Region

#Region "Démarrage"

    ''' <summary>
    ''' The start of the program; also called again, on a new thread, by the main window after a
    ''' disconnection. Reads the settings (FRM_CONFIGBD when they are missing), checks that the
    ''' server answers, creates the server objects, signs the user in, checks the user count, loads
    ''' the standard data under the splash screen, then runs the main window until it closes.
    ''' </summary>
    <STAThread()> _
    Public Sub main()
        m_tick = Environment.TickCount
        InitRessources()
        Try
            LitParametres()
            If ParametresManquants() Then
                ConfigureParametres()
                If ParametresManquants() Then Exit Sub
            End If
            If frm_serverUnreachable.isPing() = frm_serverUnreachable.ePingState.PingNotOK Then Exit Sub
            CreeServices()
            If Not Identification() Then Exit Sub
            If Not VerifieNombreUtilisateurs() Then Exit Sub
            CreeFenetrePrincipale()
        Catch ex As Exception
            Dim f As New FRM_Erreur(GetLocalStr("Error_SPM"), ex.Message & vbCr & ex.StackTrace, GetLocalStr("Title_SPM"), FRM_Erreur.MessageErreurIcone.Error)
            f.ShowDialog()
            f.Dispose()
            Exit Sub
        End Try
        Application.Run(m_MDI)
    End Sub

    ''' <summary>
    ''' The standard data (DonneesStandard) loaded under the splash screen, then the main window
    ''' (m_MDI), not shown yet.
    ''' </summary>
    Public Sub CreeFenetrePrincipale()
        Dim Splash As New SplashScreen_SPM
        Dim Barre As New ProgressBar
        Barre.Dock = DockStyle.Bottom
        ' CDonneeStandard advances the bar 24 times.
        Barre.Maximum = 24
        Barre.Step = 1
        Splash.Controls.Add(Barre)
        Splash.Show()
        Splash.Update()
        ' The third-party caches loaded below keep their file under the names that MDI.New also sets.
        SPM_Core.Module1.ProductName = Application.ProductName
        SPM_Core.Module1.CompanyName = Application.CompanyName
        Try
            DonneesStandard = New CDonneeStandard(Barre)
            m_MDI = New MDI
        Finally
            Splash.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The settings key of the program (URLSERVER, TCPChannel, Report, SPMUpdate, SPMLicense...),
    ''' HKEY_LOCAL_MACHINE\Software\company\product, where FRM_CONFIGBD and the LAN cache also
    ''' read and write them, and the server named by URLSERVER.
    ''' </summary>
    Public Sub LitParametres()
        m_SPMRegistryKey = Registry.LocalMachine.CreateSubKey("Software\" & Application.CompanyName & "\" & Application.ProductName)
        m_urlServer = CStr(m_SPMRegistryKey.GetValue("URLSERVER", ""))
        K_REPORT_FOLDER = CStr(m_SPMRegistryKey.GetValue("Report", ""))
    End Sub

    ''' <summary>
    ''' True without a server name, or, when the server objects run in this process, without the
    ''' database settings (AMS_DBTools.Params) that they connect with.
    ''' </summary>
    Public Function ParametresManquants() As Boolean
        If m_urlServer = "" Then Return True
        If Not ModeLocal() Then Return False
        Dim Parametres As New Params
        Parametres.ReadFromRegistry()
        Return Parametres.DataSource = "" OrElse Parametres.Base = ""
    End Function

    ''' <summary>
    ''' FRM_CONFIGBD on every setting; the database settings it gives back are saved when the user
    ''' saves (it writes the others itself).
    ''' </summary>
    Public Sub ConfigureParametres()
        Dim Parametres As New Params
        Parametres.ReadFromRegistry()
        Dim Fenetre As New FRM_CONFIGBD(3)
        Fenetre.Params = Parametres
        If Fenetre.ShowDialog() = DialogResult.Yes Then Fenetre.Params.WriteInRegistry()
        Fenetre.Dispose()
    End Sub

    ''' <summary>
    ''' With URLSERVER "MONOPOSTE" (single station) or "DEV" the server objects run in this process.
    ''' </summary>
    Public Function ModeLocal() As Boolean
        Return m_urlServer = "MONOPOSTE" OrElse m_urlServer = "DEV"
    End Function

    ''' <summary>
    ''' Single station (URLSERVER "MONOPOSTE"): no server runs the daily jobs.
    ''' </summary>
    Public ReadOnly Property m_ModeMonoPoste() As Boolean
        Get
            Return m_urlServer = "MONOPOSTE"
        End Get
    End Property

    ''' <summary>
    ''' The server objects: web* of this module and rs_* of SPM_Core, created here in single-station
    ''' mode, else reached by .NET Remoting at tcp://URLSERVER:TCPChannel/ under the names the
    ''' server registers (TalvoVia.ServiceStarter.Start). In DEV mode the exchange rates are not
    ''' updated automatically.
    ''' </summary>
    Public Sub CreeServices()
        webGeneralData = Service(Of TalvoVia.RSGeneralData)("RSGENERALDATA")
        webCounter = Service(Of TalvoVia.RSCounter)("RSCOUNTER")
        webDocType = Service(Of TalvoVia.RSDocType)("RSDocType")
        webRequisition = Service(Of TalvoVia.RSRequisition)("RSRequisition")
        webFreeRequest = Service(Of TalvoVia.RSFreeRequest)("RSFreeRequest")
        webPN = Service(Of TalvoVia.RSPN)("RSPN")
        webReceipt = Service(Of TalvoVia.RSReceipt)("RSReceipt")
        webPO = Service(Of TalvoVia.RSPO)("RSPO")
        webCoord = Service(Of TalvoVia.RSCoord)("RSCOORD")
        webVendor = Service(Of TalvoVia.RSVendor)("RSVENDOR")
        webStore = Service(Of TalvoVia.RSStore)("RSSTORE")
        webCustomer = Service(Of TalvoVia.RSCustomer)("RSCUSTOMER")
        webDelivery = Service(Of TalvoVia.RSDelivery)("RSDelivery")
        webRFQ = Service(Of TalvoVia.RSRFQ)("RSRFQ")
        webCustomerInvoice = Service(Of TalvoVia.RSCustomerInvoice)("RSCUSTOMERINVOICE")
        webSite = Service(Of TalvoVia.RSSite)("RSSITE")
        webVendorInvoice = Service(Of TalvoVia.RSVendorInvoice)("RSVENDORINVOICE")
        webContact = Service(Of TalvoVia.RSContact)("RSCONTACT")
        webForwardAgent = Service(Of TalvoVia.RSForwardAgent)("RSFORWARDAGENT")
        webQuotation = Service(Of TalvoVia.RSQuotation)("RSQUOTATION")
        webWO = Service(Of TalvoVia.RSWO)("RSWO")
        webPays = Service(Of TalvoVia.RSPays)("RSPAYS")
        webUser = Service(Of TalvoVia.RSUser)("RSUser")
        webPersonnalData = Service(Of TalvoVia.RSPersonnalData)("RSPERSONNALDATA")
        webGroup = Service(Of TalvoVia.RSGroup)("RSGroup")
        webRate = Service(Of TalvoVia.RSRate)("RSRate")
        webErrorInfo = Service(Of TalvoVia.RSErrorInfo)("RSERRORINFO")
        webRepairQuot = Service(Of TalvoVia.RSRepairQuot)("RSREPAIRQUOT")
        webRepairRequisition = Service(Of TalvoVia.RSRepairRequisition)("RSREPAIRREQUISITION")

        SPM_Core.Module1.rs_PN = webPN
        SPM_Core.Module1.rs_ConfigBD = Service(Of TalvoVia.RSConfigBD)("RSCONFIGBD")
        SPM_Core.Module1.rs_Cache = Service(Of TalvoVia.RSCache)("RSCACHE")
        SPM_Core.Module1.rs_FreeRequest = webFreeRequest
        SPM_Core.Module1.rs_Rate = webRate
        SPM_Core.Module1.rs_User = webUser
        SPM_Core.Module1.rs_Groupe = webGroup
        SPM_Core.Module1.rs_Requisition = webRequisition
        SPM_Core.Module1.rs_DocType = webDocType
        SPM_Core.Module1.rs_Receipt = webReceipt
        SPM_Core.Module1.rs_Delivery = webDelivery
        SPM_Core.Module1.rs_PO = webPO
        SPM_Core.Module1.rs_Quotation = webQuotation
        SPM_Core.Module1.rs_Pays = webPays
        SPM_Core.Module1.rs_RFQ = webRFQ
        SPM_Core.Module1.rs_Counter = webCounter
        SPM_Core.Module1.rs_ErrorInfo = webErrorInfo
        SPM_Core.Module1.rs_Site = webSite
        SPM_Core.Module1.rs_Store = webStore
        SPM_Core.Module1.rs_PersonnalData = webPersonnalData
        SPM_Core.Module1.rs_GeneralData = webGeneralData
        SPM_Core.Module1.rs_Contact = webContact
        SPM_Core.Module1.rs_Coord = webCoord
        SPM_Core.Module1.rs_Customer = webCustomer
        SPM_Core.Module1.rs_Vendor = webVendor
        SPM_Core.Module1.rs_ForwardAgent = webForwardAgent
        SPM_Core.Module1.rs_CustomerInvoice = webCustomerInvoice
        SPM_Core.Module1.rs_VendorInvoice = webVendorInvoice
        SPM_Core.Module1.rs_RepairQuot = webRepairQuot
        SPM_Core.Module1.rs_RepairRequisition = webRepairRequisition
        SPM_Core.Module1.rs_Req = Service(Of TalvoVia.RSReq)("RSReq")
        SPM_Core.Module1.rs_RepairReq = Service(Of TalvoVia.RSRepairReq)("RSRepairReq")
        SPM_Core.Module1.rs_RepairCmdFour = Service(Of TalvoVia.RSRepairCmdFour)("RSRepairCmdFour")
        SPM_Core.Module1.rs_ExchangeClient = Service(Of TalvoVia.RSExcClient)("RSExcClient")
        SPM_Core.Module1.rs_ExchangeFour = Service(Of TalvoVia.RSExcFour)("RSExcFour")
        SPM_Core.Module1.rs_WorkOrder = Service(Of TalvoVia.KIT.RSWorkOrder)("RSWORKORDER")
        SPM_Core.Module1.rs_TestFacture = Service(Of TalvoVia.RS_TestFacture)("RS_TestFacture")
        SPM_Core.Module1.rs_CustomerInvoiceNew = Service(Of TalvoVia.RSCustomerInvoiceNew)("RSCustomerInvoiceNew")
        ' In this process the exchange rate service (and its timer) is made once, as the server
        ' makes its single one; after a disconnection the same one serves again.
        If Not ModeLocal() OrElse SPM_Core.Module1.rs_ExchangeRateAutoUpdate Is Nothing OrElse _
           System.Runtime.Remoting.RemotingServices.IsTransparentProxy(SPM_Core.Module1.rs_ExchangeRateAutoUpdate) Then
            SPM_Core.Module1.rs_ExchangeRateAutoUpdate = Service(Of TalvoVia.CSExchangeRateAutoUpdate)(TalvoVia.CSExchangeRateAutoUpdate.C_ServiceName)
        End If
        If m_urlServer = "DEV" Then SPM_Core.Module1.rs_ExchangeRateAutoUpdate.setModeDev()
    End Sub

    Private Function Service(Of T As {MarshalByRefObject, New})(ByVal Nom As String) As T
        If ModeLocal() Then Return New T
        Dim Url As String = "tcp://" & m_urlServer & ":" & CStr(m_SPMRegistryKey.GetValue("TCPChannel", "")) & "/" & Nom
        Return CType(Activator.GetObject(GetType(T), Url), T)
    End Function

    ''' <summary>
    ''' The sign-in window until the server accepts a login and password (a refusal says so and asks
    ''' again); False when the user cancels.
    ''' </summary>
    Public Function Identification() As Boolean
        Dim Login As String = ""
        Do
            Using Fenetre As New FRM_Login
                Fenetre.Login = Login
                If Fenetre.ShowDialog() <> DialogResult.OK Then Return False
                Login = Fenetre.Login
                If Connecte(Login, Fenetre.MotDePasse) Then Return True
            End Using
            MessageBox.Show(GetLocalStr("Various_WrongPassword"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Loop
    End Function

    ''' <summary>
    ''' Asks the server for the user of this login and password (stored encrypted, as FRM_User
    ''' saves it); on success opens its session, fills User and the rights of its group
    ''' (DroitsUtilisateur). An unknown login, a wrong password or a disabled user gives False.
    ''' </summary>
    Public Function Connecte(ByVal Login As String, ByVal MotDePasse As String) As Boolean
        Dim Utilisateur As TalvoVia.CUser = webUser.getInfosByLogin(Login, EncryptData(MotDePasse), Application.ProductVersion)
        If Utilisateur.IDUser = 0 Then Return False
        If Not Utilisateur.Active Then
            webUser.CloseSession(Utilisateur.IDSession, Application.ProductVersion, False)
            Return False
        End If
        User = Utilisateur
        SPM_Core.Module1.DroitsUtilisateur = webGroup.getRights(User.IDGroupe)
        Return True
    End Function

    ''' <summary>
    ''' The user count that the edition of the database allows (RSUser.AllowNewUser, as at a
    ''' start); past it, the licence window says so and the session is closed.
    ''' </summary>
    Public Function VerifieNombreUtilisateurs() As Boolean
        If SPM_Core.Module1.rs_User.AllowNewUser(True) Then Return True
        Dim Fenetre As New FormLicenceExpired
        Fenetre.Label_Info.Text = GetLocalStr("TooManyUsers")
        Fenetre.ShowDialog()
        Fenetre.Dispose()
        webUser.CloseSession(User.IDSession, Application.ProductVersion, False)
        Return False
    End Function

#End Region

#Region "Chaînes"

    ''' <summary>
    ''' Creates ressource (the strings, Strings.resx) and images (the pictures, Images.resx), before
    ''' anything reads them. A resource set cannot hold two names differing only by case, and the code
    ''' asks for some under several casings (TITLE_QUOTATION, idstatut_1...): lookups ignore case.
    ''' </summary>
    Public Sub InitRessources()
        ressource = New ResourceManager("SPM.Strings", GetType(Module1).Assembly)
        ressource.IgnoreCase = True
        images = New ResourceManager("SPM.Images", GetType(Module1).Assembly)
        images.IgnoreCase = True
    End Sub

    ''' <summary>
    ''' The string of the given key in the current culture.
    ''' </summary>
    Public Function GetLocalStr(ByVal key As String) As String
        Return ressource.GetString(key)
    End Function

    ''' <summary>
    ''' A message box whose text and title are the strings of the given keys.
    ''' </summary>
    Public Function MsgBox(ByVal CleMessage As String, ByVal CleTitre As String, ByVal Boutons As MessageBoxButtons, _
                           ByVal Icone As MessageBoxIcon) As DialogResult
        Return MessageBox.Show(GetLocalStr(CleMessage), GetLocalStr(CleTitre), Boutons, Icone)
    End Function

    ''' <summary>
    ''' A copy of the comment states of each line, the inner arrays copied too.
    ''' </summary>
    Public Function CopieEtatsCommentaires(ByVal source As Etat()()) As Etat()()
        Dim copie As Etat()() = CType(source.Clone, Etat()())
        Dim i As Integer
        For i = 0 To copie.GetUpperBound(0)
            If (Not copie(i) Is Nothing) Then copie(i) = CType(copie(i).Clone, Etat())
        Next i
        Return copie
    End Function

    ''' <summary>
    ''' Opens the mail program on a message to the address; without one, the error is shown.
    ''' </summary>
    Public Sub OuvreMail(ByVal Adresse As String)
        Try
            System.Diagnostics.Process.Start("mailto:" & Adresse)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The text without any of the given characters (K_CARACT_PARASITES in part number filters).
    ''' </summary>
    Public Function RetireCaracteres(ByVal Texte As String, ByVal Caracteres As String) As String
        If String.IsNullOrEmpty(Texte) OrElse String.IsNullOrEmpty(Caracteres) Then Return Texte
        Dim Resultat As New System.Text.StringBuilder(Texte.Length)
        For Each c As Char In Texte
            If Caracteres.IndexOf(c) < 0 Then Resultat.Append(c)
        Next
        Return Resultat.ToString
    End Function

    ''' <summary>
    ''' Comments are stored with bare line feeds; text boxes want CR LF.
    ''' </summary>
    Public Function AjouteRetourLigne(ByVal texte As String) As String
        If texte Is Nothing Then Return Nothing
        Return texte.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf).Replace(vbLf, vbCrLf)
    End Function

    ''' <summary>
    ''' True when a combo cell holds no choice: empty, or an id of 0 or less (-1 stands for none).
    ''' </summary>
    Public Function IsValueNotSelected(ByVal Valeur As Object) As Boolean
        If Valeur Is Nothing OrElse IsDBNull(Valeur) OrElse CStr(Valeur) = "" Then Return True
        Return IsNumeric(Valeur) AndAlso CDbl(Valeur) <= 0
    End Function

#End Region

#Region "Attente"

    ''' <summary>
    ''' Shows the wait cursor. Calls nest: the cursor comes back after as many FinAttente.
    ''' </summary>
    Public Sub DebutAttente()
        m_NbAttente += 1
        Cursor.Current = Cursors.WaitCursor
        Application.UseWaitCursor = True
    End Sub

    ''' <summary>
    ''' Ends one DebutAttente; Toutes ends them all at once.
    ''' </summary>
    Public Sub FinAttente(Optional ByVal Toutes As Boolean = False)
        If Toutes Then m_NbAttente = 0 Else m_NbAttente -= 1
        If m_NbAttente <= 0 Then
            m_NbAttente = 0
            Application.UseWaitCursor = False
            Cursor.Current = Cursors.Default
        End If
    End Sub

#End Region

#Region "Données"

    Public Function ConvertDBNull(ByVal Valeur As Object, Optional ByVal Chaine As Object = Nothing) As Object
        Return TalvoVia.Module1.ConvertDBNull(Valeur, Chaine)
    End Function

    ''' <summary>
    ''' A deep copy, through binary serialization, of a document or of its lines.
    ''' </summary>
    Public Function CopyObject(ByVal Source As Object) As Object
        If Source Is Nothing Then Return Nothing
        Using ms As New MemoryStream
            Dim bf As New BinaryFormatter
            bf.Serialize(ms, Source)
            ms.Position = 0
            Return bf.Deserialize(ms)
        End Using
    End Function

    ''' <summary>
    ''' A blank item (ID -1: no choice, which callers select with index 0) then the rows of a table
    ''' as ComboItem, the id from ChampID and the label from ChampLibelle.
    ''' </summary>
    Public Function FillStructureCombo(ByVal ChampID As String, ByVal ChampLibelle As String, ByVal Table As DataTable) As ComboItem()
        Dim Items(Table.Rows.Count) As ComboItem
        Items(0) = New ComboItem(-1, "")
        For i As Integer = 0 To Table.Rows.Count - 1
            Items(i + 1).m_ID = CInt(ConvertDBNull(Table.Rows(i).Item(ChampID), -1))
            Items(i + 1).m_Libelle = CStr(ConvertDBNull(Table.Rows(i).Item(ChampLibelle), ""))
        Next
        Return Items
    End Function

    ''' <summary>
    ''' The id of the default currency.
    ''' </summary>
    Public Function GetIDDeviseDefaut() As Integer
        Return TalvoVia.Module1.IdDeviseParDefaut
    End Function

    ''' <summary>
    ''' The rates of each currency on a day (IDDEVISE, LIBELLE, TAUXSECU, TAUX, IDDEVISEREF,
    ''' DEVISEREF), as the server's GETCURRENCYRATE gives them.
    ''' </summary>
    Public Function getExchangeRates(ByVal DateJour As Date) As DataTable
        Return webRate.GetExchangeRates(DateJour).Tables(0)
    End Function

    ''' <summary>
    ''' An amount from one currency into another with the rates of a day (getExchangeRates): each
    ''' rate is the value of one unit of the reference currency, so the amount is multiplied by the
    ''' rate of the arrival currency and divided by the one of the departure currency, as the
    ''' database's ConversionDevise does. A currency without a rate counts as 1.
    ''' </summary>
    Public Function ConversionDevise(ByVal Valeur As Decimal, ByVal IDDeviseDepart As Integer, ByVal IDDeviseArrivee As Integer, _
                                     ByVal TauxChange As DataTable, Optional ByVal TauxSecurite As Boolean = True) As Decimal
        If Valeur = 0 OrElse IDDeviseDepart = IDDeviseArrivee Then Return Valeur
        Return Valeur * TauxDe(TauxChange, IDDeviseArrivee) / TauxDe(TauxChange, IDDeviseDepart)
    End Function

    Private Function TauxDe(ByVal TauxChange As DataTable, ByVal IDDevise As Integer) As Decimal
        If TauxChange Is Nothing Then Return 1
        For Each Ligne As DataRow In TauxChange.Rows
            If CInt(ConvertDBNull(Ligne("IDDEVISE"), -1)) = IDDevise Then
                Dim Taux As Decimal = CDec(ConvertDBNull(Ligne("TAUX"), 0D))
                If Taux > 0 Then Return Taux Else Return 1
            End If
        Next
        Return 1
    End Function

    ''' <summary>
    ''' The unit in which a lead time given in days reads best: 30 (months) when it is a whole
    ''' number of months, 7 (weeks) when it is a whole number of weeks, else 1 (days). The time
    ''' shown is the delay divided by this unit.
    ''' </summary>
    Public Function getLeadTimeUnit(ByVal Delai As Integer) As Integer
        If Delai <> 0 AndAlso Delai Mod 30 = 0 Then Return 30
        If Delai <> 0 AndAlso Delai Mod 7 = 0 Then Return 7
        Return 1
    End Function

#End Region

#Region "Présentation"

    ''' <summary>
    ''' The common look of a window opened from the main one: its icon, and no entry of its own in the
    ''' task bar.
    ''' </summary>
    Public Sub InitStyle(ByVal Fenetre As Form)
        If Fenetre Is Nothing OrElse m_MDI Is Nothing OrElse Fenetre Is m_MDI Then Return
        Fenetre.Icon = m_MDI.Icon
        ' The change remakes a window already made (InitStyle is called from Load): Mono then left the first one on
        ' screen, a dead second window of the dialog that took the next clicks; there a dialog made keeps its entry.
        If Fenetre.MdiParent Is Nothing AndAlso (Type.GetType("Mono.Runtime") Is Nothing OrElse Not Fenetre.IsHandleCreated) Then Fenetre.ShowInTaskbar = False
    End Sub

    ''' <summary>
    ''' Same for a control placed in a window (a document tab): only a form has an icon and a
    ''' taskbar entry, so nothing is changed for other controls.
    ''' </summary>
    Public Sub InitStyle(ByVal Controle As Control)
        If TypeOf Controle Is Form Then InitStyle(DirectCast(Controle, Form))
    End Sub

    ''' <summary>
    ''' An empty box bound to a column that is not text gives that column's null. Mono's binding fails on it, and
    ''' Mono's close validates every box, not only the active one as .NET does: a box left empty (or shown empty
    ''' from a null) kept the window from closing.
    ''' </summary>
    Public Sub LieVidesANull(ByVal Controle As Control)
        For Each Liaison As Binding In Controle.DataBindings
            AddHandler Liaison.Parse, AddressOf VideANull
        Next
        For Each Enfant As Control In Controle.Controls
            LieVidesANull(Enfant)
        Next
    End Sub

    Private Sub VideANull(ByVal sender As Object, ByVal e As ConvertEventArgs)
        If e.DesiredType IsNot GetType(String) AndAlso TypeOf e.Value Is String AndAlso CStr(e.Value) = "" Then e.Value = DBNull.Value
    End Sub

    ''' <summary>
    ''' The background of a form and of its containers, by mode (view, modification, creation).
    ''' </summary>
    Public Sub InitBackgroundColor(ByVal Controle As Control, ByVal Couleur As Color)
        Controle.BackColor = Couleur
        For Each c As Control In Controle.Controls
            If TypeOf c Is Panel OrElse TypeOf c Is GroupBox OrElse TypeOf c Is TabControl OrElse TypeOf c Is TabPage OrElse TypeOf c Is SplitContainer Then
                InitBackgroundColor(c, Couleur)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Makes the input fields of a control and of its children editable (Actif) or read only.
    ''' Labels, containers and grids of lists keep working.
    ''' </summary>
    ''' <summary>
    ''' A document window in its opening mode: in consultation its fields are read only, on the
    ''' view colour, and its context menus cannot add, remove or change anything; in creation and
    ''' modification its fields are editable, on the colour of the mode.
    ''' </summary>
    Public Sub AppliqueModeOuverture(ByVal Fenetre As Control, ByVal Mode As Integer)
        Dim Modifiable As Boolean = (Mode <> SPM_Core.Module1.ModeOuverture.Consultation)
        InhibeRecursifChamps(Fenetre, Modifiable)
        Select Case Mode
            Case SPM_Core.Module1.ModeOuverture.Consultation
                InitBackgroundColor(Fenetre, Constantes.K_COLOR_FORM_VIEWMODE)
            Case SPM_Core.Module1.ModeOuverture.Creation
                InitBackgroundColor(Fenetre, Constantes.K_COLOR_FORM_CREATIONMODE)
            Case Else
                InitBackgroundColor(Fenetre, Constantes.K_COLOR_FORM_MODIFICATIONMODE)
        End Select
        AppliqueModeMenus(Fenetre, Modifiable)
    End Sub

    ''' <summary>
    ''' The lines of a document in its opening mode, as the delivery and receipt windows set theirs
    ''' (their layout leaves them in ExtendedSelect, where no cell can be typed into): outside
    ''' consultation, for a user who may modify the category, cells are edited and whole rows
    ''' selected; otherwise rows are only selected.
    ''' </summary>
    Friend Sub AppliqueModeLignes(ByVal Lignes As SheetView, ByVal Mode As Integer, ByVal Categorie As eCategories)
        If Mode <> SPM_Core.Module1.ModeOuverture.Consultation AndAlso GetUserRights(Categorie).R_Modify Then
            Lignes.OperationMode = OperationMode.Normal
            Lignes.SelectionPolicy = Model.SelectionPolicy.MultiRange
            Lignes.SelectionUnit = Model.SelectionUnit.Row
        Else
            Lignes.OperationMode = OperationMode.ExtendedSelect
        End If
    End Sub

    ''' <summary>
    ''' Enables or disables the context menu items of a control and of its children that change
    ''' the document (their names hold NEW, ADD, DEL, REMOVE, MODIFY or CREATE).
    ''' </summary>
    Public Sub AppliqueModeMenus(ByVal Controle As Control, ByVal Modifiable As Boolean)
        If Not Controle.ContextMenu Is Nothing Then AppliqueModeMenu(Controle.ContextMenu, Modifiable)
        For Each c As Control In Controle.Controls
            AppliqueModeMenus(c, Modifiable)
        Next
    End Sub

    ''' <summary>
    ''' Shows the context menu items of a control and of its children according to the user's
    ''' rights on a category: creating (NEW, ADD), deleting (DEL, REMOVE), changing (MODIFY) and
    ''' viewing (VIEW).
    ''' </summary>
    Friend Sub AppliqueDroitsMenus(ByVal Controle As Control, ByVal Categorie As eCategories)
        Dim Droits As CUserRights = GetUserRights(Categorie)
        AppliqueDroitsMenusRec(Controle, Droits)
    End Sub

    Private Sub AppliqueDroitsMenusRec(ByVal Controle As Control, ByVal Droits As CUserRights)
        If Not Controle.ContextMenu Is Nothing Then AppliqueDroitsMenu(Controle.ContextMenu, Droits)
        For Each c As Control In Controle.Controls
            AppliqueDroitsMenusRec(c, Droits)
        Next
    End Sub

    Private Sub AppliqueDroitsMenu(ByVal Menu As Menu, ByVal Droits As CUserRights)
        For Each Item As MenuItem In Menu.MenuItems
            Dim Nom As String = If(Item.Name, "").ToUpperInvariant
            If Nom.Contains("_NEW") OrElse Nom.Contains("_ADD") OrElse Nom.Contains("_CREATE") Then
                Item.Visible = Droits.R_Create
            ElseIf Nom.Contains("_DEL") OrElse Nom.Contains("_REMOVE") Then
                Item.Visible = Droits.R_Delete
            ElseIf Nom.Contains("_MODIFY") Then
                Item.Visible = Droits.R_Modify
            ElseIf Nom.Contains("_VIEW") Then
                Item.Visible = Droits.R_View
            End If
            If Item.MenuItems.Count > 0 Then AppliqueDroitsMenu(Item, Droits)
        Next
    End Sub

    Private Sub AppliqueModeMenu(ByVal Menu As Menu, ByVal Modifiable As Boolean)
        For Each Item As MenuItem In Menu.MenuItems
            Dim Nom As String = If(Item.Name, "").ToUpperInvariant
            If Nom.Contains("_NEW") OrElse Nom.Contains("_ADD") OrElse Nom.Contains("_DEL") OrElse Nom.Contains("_REMOVE") _
               OrElse Nom.Contains("_MODIFY") OrElse Nom.Contains("_CREATE") Then
                Item.Enabled = Modifiable
            End If
            If Item.MenuItems.Count > 0 Then AppliqueModeMenu(Item, Modifiable)
        Next
    End Sub

    Public Sub InhibeRecursifChamps(ByVal Controle As Control, ByVal Actif As Boolean)
        For Each c As Control In Controle.Controls
            If TypeOf c Is TextBoxBase Then
                CType(c, TextBoxBase).ReadOnly = Not Actif
            ElseIf TypeOf c Is ComboBox OrElse TypeOf c Is CheckBox OrElse TypeOf c Is RadioButton OrElse _
                   TypeOf c Is DateTimePicker OrElse TypeOf c Is NumericUpDown Then
                c.Enabled = Actif
            ElseIf c.HasChildren Then
                InhibeRecursifChamps(c, Actif)
            End If
        Next
    End Sub

    ''' <summary>
    ''' The look of the menus drawn by a form's MenuExtender: the user's menu colours.
    ''' </summary>
    Public Sub InitMenuExtender(ByVal Extender As VelveVik.MenuExtender)
        If Extender Is Nothing Then Return
        Extender.BackColor1 = Constantes.K_COLOR_MENU_BACKCOLOR1
        Extender.BackColor2 = Constantes.K_COLOR_MENU_BACKCOLOR2
        Extender.FocusBorderColor = Constantes.K_COLOR_MENU_FOCUSBORDERCOLOR
        Extender.FocusColor1 = Constantes.K_COLOR_MENU_FOCUSCOLOR1
        Extender.FocusColor2 = Constantes.K_COLOR_MENU_FOCUSCOLOR2
        Extender.FontColor = Constantes.K_COLOR_MENU_FONTCOLOR
        Extender.FontColorOnSelected = Constantes.K_COLOR_MENU_FONTCOLORONSELECTED
        Extender.SideBarColor1 = Constantes.K_COLOR_MENU_SIDEBARCOLOR1
        Extender.SideBarColor2 = Constantes.K_COLOR_MENU_SIDEBARCOLOR2
    End Sub

    ''' <summary>
    ''' Gives each item of a menu the image of the same name in images, drawn by the extender.
    ''' </summary>
    Public Sub AjouteIcones(ByVal Menu As Menu, ByVal Extender As VelveVik.MenuExtender)
        If Menu Is Nothing OrElse Extender Is Nothing Then Return
        For Each Item As MenuItem In Menu.MenuItems
            Extender.SetDrawMenu(Item, True)
            Dim img As Image = ImageNommee(Item.Name)
            If Not img Is Nothing Then Extender.SetImage(Item, img)
            If Item.MenuItems.Count > 0 Then AjouteIcones(Item, Extender)
        Next
    End Sub

    ''' <summary>
    ''' Tidies a menu once its items are shown or hidden: a separator stays only between two
    ''' visible items (never first, last or twice in a row).
    ''' </summary>
    Public Sub MiseEnFormeMenu(ByVal Menu As Menu)
        Dim DernierVisible As MenuItem = Nothing
        For Each Item As MenuItem In Menu.MenuItems
            If Item.Text = "-" Then Item.Visible = Not DernierVisible Is Nothing AndAlso DernierVisible.Text <> "-"
            If Item.Visible Then DernierVisible = Item
        Next
        If Not DernierVisible Is Nothing AndAlso DernierVisible.Text = "-" Then DernierVisible.Visible = False
    End Sub

    ''' <summary>
    ''' Gives a picture box the image of its name in images.
    ''' </summary>
    Public Sub AjouteIcones(ByVal Image As PictureBox)
        Dim img As Image = ImageNommee(Image.Name)
        If Not img Is Nothing Then Image.Image = img
    End Sub

    ''' <summary>
    ''' The images of every context menu of a window and of its controls.
    ''' </summary>
    Public Sub AjouteIconesFenetre(ByVal Controle As Control, ByVal Extender As VelveVik.MenuExtender)
        If Not Controle.ContextMenu Is Nothing Then AjouteIcones(Controle.ContextMenu, Extender)
        For Each c As Control In Controle.Controls
            AjouteIconesFenetre(c, Extender)
        Next
    End Sub

    Private Function ImageNommee(ByVal Nom As String) As Image
        If images Is Nothing OrElse String.IsNullOrEmpty(Nom) Then Return Nothing
        Try
            Return TryCast(images.GetObject(Nom), Image)
        Catch ex As MissingManifestResourceException
            Return Nothing
        End Try
    End Function

#End Region

#Region "Certifications"

    ''' <summary>
    ''' One line per certification asked for: its name, then its date and tracking number when known.
    ''' </summary>
    ''' <summary>
    ''' Reads address IDCoord and returns a copy of it without its site name, of type TypeCoord,
    ''' for a window that creates a site from an existing address. On a service error the copy
    ''' is empty.
    ''' </summary>
    Public Function CopieAdresse(ByVal IDCoord As Integer, ByVal TypeCoord As Char, ByVal Titre As String) As TalvoVia.Third.CCoordonnees
        Dim coord As New TalvoVia.Third.CCoordonnees
        DebutAttente()
        Try
            coord = webCoord.getInfo(IDCoord)
        Catch ex As Exception
            Dim FRM_Err As New FRM_Erreur(ressource.GetString("Error_GettingAddressInfo"), ex.Message & vbCr & ex.StackTrace, Titre, FRM_Erreur.MessageErreurIcone.Error)
            FRM_Err.ShowDialog()
            FRM_Err.Dispose()
        End Try
        FinAttente(False)
        Dim copie As New TalvoVia.Third.CCoordonnees
        copie.Adresse1 = coord.Adresse1
        copie.Adresse2 = coord.Adresse2
        copie.Adresse3 = coord.Adresse3
        copie.Fax = coord.Fax
        copie.IDDevise = coord.IDDevise
        copie.IDPays = coord.IDPays
        copie.IDTVA = coord.IDTVA
        copie.Mail = coord.Mail
        copie.Tel = coord.Tel
        copie.Ville = coord.Ville
        copie.Etat = coord.Etat
        copie.ZC = coord.ZC
        copie.Type = TypeCoord
        Return copie
    End Function

    Public Function getCertifText(ByVal Certif As TalvoVia.CCert) As String
        If Certif Is Nothing OrElse Certif.DTS Is Nothing Then Return ""
        Dim Texte As New System.Text.StringBuilder
        For Each Ligne As DataRow In Certif.DTS.TBL_CERTIF_LGNE.Rows
            If Ligne.RowState = DataRowState.Deleted Then Continue For
            If Texte.Length > 0 Then Texte.AppendLine()
            If Not IsDBNull(Ligne("IDCERTIF")) Then
                Texte.Append(DonneesStandard.getLibelleFromId(CDonneeStandard.eTypeDonneeStandard.CERTIFICATION, CInt(Ligne("IDCERTIF"))))
            End If
            If Not IsDBNull(Ligne("DATECERTIF")) Then Texte.Append(" (").Append(CDate(Ligne("DATECERTIF")).ToString(DateCell.UserDefinedFormat)).Append(")")
            If Not IsDBNull(Ligne("TRACKINGNUMBER")) Then Texte.Append(" ").Append(CStr(Ligne("TRACKINGNUMBER")))
        Next
        Return Texte.ToString
    End Function

    ''' <summary>
    ''' A certification cell of a spread: the certification picture and, as its note, the list of
    ''' certifications, when the line asks for any; an empty cell otherwise.
    ''' </summary>
    Public Sub afficheCertif(ByVal Cellule As FarPoint.Win.Spread.Cell, ByVal Certif As TalvoVia.CCert)
        Dim Texte As String = getCertifText(Certif)
        If Texte = "" Then
            Cellule.Note = Nothing
            Cellule.CellType = Nothing
            Cellule.Value = Nothing
        Else
            Cellule.Note = Texte
            Dim img As Image = ImageNommee("Certif")
            If img Is Nothing Then
                Cellule.Value = "X"
            Else
                Dim Bouton As New ButtonCellType
                Bouton.Picture = img
                Cellule.CellType = Bouton
            End If
        End If
    End Sub

    ''' <summary>
    ''' The same for the certifications of every line of a group, taken together.
    ''' </summary>
    Public Sub afficheCertif(ByVal Cellule As FarPoint.Win.Spread.Cell, ByVal Certifs As TalvoVia.CCertGroupe)
        afficheCertif(Cellule, If(Certifs Is Nothing, Nothing, Certifs.certifConcat()))
    End Sub

#End Region

#Region "Spreads"

    ''' <summary>
    ''' Adds to the context menu of a spread (created if it has none) the item that saves the
    ''' spread as an Excel file, its headers included.
    ''' </summary>
    Public Sub AjouteExportFichierExcel(ByVal Spread As FpSpread, ByVal Extender As VelveVik.MenuExtender)
        If Spread.ContextMenu Is Nothing Then Spread.ContextMenu = New ContextMenu
        Dim Item As New MenuItem(ressource.GetString("Title_ExcelExport"))
        Item.Name = "CTXMNU_EXPORTEXCEL"
        AddHandler Item.Click, Sub(sender As Object, e As EventArgs) ExporteExcel(Spread)
        Spread.ContextMenu.MenuItems.Add(Item)
        If Not Extender Is Nothing Then Extender.SetDrawMenu(Item, True)
    End Sub

    Private Sub ExporteExcel(ByVal Spread As FpSpread)
        Using dlg As New System.Windows.Forms.SaveFileDialog
            dlg.Filter = "Excel files (*.xls)|*.xls"
            If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
            Spread.SaveExcel(dlg.FileName, FarPoint.Win.Spread.Model.IncludeHeaders.BothCustomOnly)
        End Using
        MessageBox.Show(ressource.GetString("Various_ExportComplete"), ressource.GetString("Title_ExcelExport"), MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Lays out a document spread: one column per SpreadColumn, and for each group (start column,
    ''' number of columns) a header button in the first column that folds the others
    ''' (EtatColonne in its Tag; the forms' header click opens and closes it).
    ''' </summary>
    Public Sub InitSpreadDevisEtCommande(ByVal Sheet As SheetView, ByVal Colonnes() As SpreadColumn, ByVal Groupes As IList, _
                                         ByVal LigneEntete As Integer, ByVal Mode As OperationMode)
        Sheet.ColumnCount = Colonnes.Length
        Sheet.RowCount = 0
        Sheet.OperationMode = Mode
        For i As Integer = 0 To Colonnes.GetUpperBound(0)
            AppliqueColonne(Sheet, i, Colonnes(i))
            Sheet.ColumnHeader.Cells(LigneEntete, i).Text = Colonnes(i).HeaderText
        Next
        If Groupes Is Nothing Then Return
        For Each Groupe As Integer() In Groupes
            Dim Debut As Integer = Groupe(0), Nombre As Integer = Groupe(1)
            Dim Bouton As New ButtonCellType
            Bouton.Text = Colonnes(Debut).HeaderText
            Sheet.ColumnHeader.Cells(LigneEntete, Debut).CellType = Bouton
            Sheet.ColumnHeader.Cells(LigneEntete, Debut).Tag = EtatColonne.Ouvert
        Next
    End Sub

    ''' <summary>
    ''' Skins a caller may name in place of the frozen column count of InitSpread: none freezes
    ''' a column.
    ''' </summary>
    Public Enum SpreadSkinEnum
        _2007Silver = 0
    End Enum

    ''' <summary>
    ''' Lays out a list spread (given as the FpSpread or its sheet): one column per SpreadColumn,
    ''' no rows, the selection mode, the row height, ColonnesFigees columns frozen (0 or less:
    ''' none) and, with Tri, sorting by a click on a column header.
    ''' </summary>
    Public Sub InitSpread(ByVal Spread As Object, ByVal Colonnes() As SpreadColumn, ByVal ColonnesFigees As Integer, _
                          ByVal Mode As OperationMode, ByVal HauteurLigne As Integer, Optional ByVal Tri As Boolean = False)
        Dim Sheet As SheetView
        If TypeOf Spread Is FpSpread Then Sheet = CType(Spread, FpSpread).ActiveSheet Else Sheet = CType(Spread, SheetView)
        If Colonnes Is Nothing Then Return
        ' A bound sheet (the stock lines under a store) keeps the rows of its source.
        If Sheet.DataSource Is Nothing Then Sheet.RowCount = 0
        Sheet.ColumnCount = Colonnes.Length
        Sheet.OperationMode = Mode
        Sheet.Rows.Default.Height = HauteurLigne
        If ColonnesFigees > 0 Then Sheet.FrozenColumnCount = ColonnesFigees
        For i As Integer = 0 To Colonnes.GetUpperBound(0)
            AppliqueColonne(Sheet, i, Colonnes(i))
            Sheet.ColumnHeader.Cells(0, i).Text = Colonnes(i).HeaderText
            Sheet.Columns(i).AllowAutoSort = Tri
        Next
    End Sub

    ''' <summary>
    ''' Lays out the filter spread above a list: the same columns as the list, one editable row.
    ''' </summary>
    Public Sub InitSpreadFiltre(ByVal Spread As FpSpread, ByVal Colonnes() As SpreadColumn)
        Dim Sheet As SheetView = Spread.ActiveSheet
        Sheet.ColumnCount = Colonnes.Length
        Sheet.RowCount = 1
        Sheet.ColumnHeaderVisible = False
        For i As Integer = 0 To Colonnes.GetUpperBound(0)
            AppliqueColonne(Sheet, i, Colonnes(i))
            Sheet.Columns(i).Locked = False
        Next
        AjouteXElementsCompteur(Sheet, 0)
    End Sub

    Private Sub AppliqueColonne(ByVal Sheet As SheetView, ByVal i As Integer, ByVal Colonne As SpreadColumn)
        With Sheet.Columns(i)
            .Label = Colonne.HeaderText
            .Width = Colonne.Width
            .Visible = Colonne.Visible
            .Locked = Colonne.Locked
            .HorizontalAlignment = Colonne.HAlign
            If Not Colonne.CellType Is Nothing Then .CellType = Colonne.CellType
            If Not String.IsNullOrEmpty(Colonne.Champs) Then .DataField = Colonne.Champs
        End With
    End Sub

    ''' <summary>
    ''' The row header of a filter spread counts the lines of its list: Nombre lines are added
    ''' (-1 removes one). 0 sets the count to 0.
    ''' </summary>
    Public Sub AjouteXElementsCompteur(ByVal Sheet As SheetView, ByVal Nombre As Integer)
        Dim Total As Integer = 0
        If Nombre <> 0 Then
            Dim Actuel As Object = Sheet.RowHeader.Cells(0, 0).Value
            If Not Actuel Is Nothing AndAlso IsNumeric(Actuel) Then Total = CInt(Actuel)
            Total += Nombre
            If Total < 0 Then Total = 0
        End If
        Sheet.RowHeader.Cells(0, 0).Value = Total
    End Sub

    ''' <summary>
    ''' Empties the filter row.
    ''' </summary>
    Public Sub VideSpreadFiltre(ByVal Sheet As SheetView)
        For i As Integer = 0 To Sheet.ColumnCount - 1
            If TypeOf Sheet.Cells(0, i).CellType Is CSpreadCombo OrElse TypeOf Sheet.Columns(i).CellType Is CSpreadCombo Then
                Sheet.Cells(0, i).Value = -1
            Else
                Sheet.Cells(0, i).Value = Nothing
            End If
        Next
    End Sub

    ''' <summary>
    ''' The conditions of the filter row, one per column (visible ones only unless
    ''' ToutesColonnes), each the end of a WHERE on that column's field as the server's
    ''' CreerRequeteFiltre appends it: "" (no filter), " = id" for a combo, " LIKE ""text%""".
    ''' </summary>
    Public Function getTableauFiltre(ByVal Sheet As SheetView, ByVal ToutesColonnes As Boolean) As String()
        Dim Liste As New List(Of String)
        For i As Integer = 0 To Sheet.ColumnCount - 1
            If Not ToutesColonnes AndAlso Not Sheet.Columns(i).Visible Then Continue For
            Dim Valeur As Object = Sheet.Cells(0, i).Value
            Dim TypeCellule As Object = Sheet.Cells(0, i).CellType
            If TypeCellule Is Nothing Then TypeCellule = Sheet.Columns(i).CellType
            If Valeur Is Nothing OrElse TypeOf Valeur Is DBNull OrElse CStr(Valeur).Trim = "" Then
                Liste.Add("")
            ElseIf TypeOf TypeCellule Is CSpreadCombo OrElse TypeOf TypeCellule Is CheckBoxCellType Then
                If CStr(Valeur) = "-1" Then Liste.Add("") Else Liste.Add(" = " & CLng(Valeur).ToString)
            ElseIf TypeOf Valeur Is Date Then
                Liste.Add(" = """ & CDate(Valeur).ToString("yyyyMMdd") & """")
            Else
                Liste.Add(" LIKE """ & CStr(Valeur).Trim.Replace("""", """""") & "%""")
            End If
        Next
        Return Liste.ToArray
    End Function

    ''' <summary>
    ''' A row header cell showing Texte (a line number, "ALT n"...), or, given Image, the image of
    ''' that name in images ("Collapse", "Expand").
    ''' </summary>
    Public Function getRowHeader(ByVal Texte As Object, Optional ByVal Image As String = Nothing) As ICellType
        Dim Bouton As New ButtonCellType
        If Not String.IsNullOrEmpty(Image) Then
            Dim img As Image = ImageNommee(Image)
            If Not img Is Nothing Then Bouton.Picture = img Else Bouton.Text = If(Image = "Collapse", "-", "+")
        ElseIf Not Texte Is Nothing Then
            Bouton.Text = CStr(Texte)
        End If
        Return Bouton
    End Function

#End Region

End Module
    ''' <summary>
    ''' Exchange-rate date option of a customer (INFOSCLIENT.EXCHANGERATEDATEOPTION, copied into
    ''' its invoices): 1 = the date of the quotation, 2 = the date the invoice line is priced
    ''' (set to now when the line is created or edited).
    ''' </summary>
    Public Enum PricingDateOption
        DateOfQuotation = 1
        DateOfLine = 2
    End Enum

    ''' <summary>
    ''' The same option as read by the vendor invoice: GIVEN is the line's own pricing date (2).
    ''' </summary>
    Public Enum EnumExchangeRateDateoption
        ASQUOTATION = PricingDateOption.DateOfQuotation
        GIVEN = PricingDateOption.DateOfLine
    End Enum

