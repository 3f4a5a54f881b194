' Lets the user pick a Crystal Reports .rpt file from a subfolder of Constantes.K_REPORT_FOLDER,
' choose a printer or print preview, and optionally record how and when the document was sent. The
' caller builds the form with the folder, send mode and document ID, may pass a send-info object
' through GetSetInfosEnvoi, shows the dialog, and on OK reads FileName, GetPrinter and
' GetSetInfosEnvoi. A details button widens the form and fetches the earlier sends of the document
' once, choosing the getSentInfos call from TypeDeDoc.
Imports System.Web.Services.Protocols

''' <summary>
''' Document permettant de choisir un rapport sur disque et avec les informations si le document a été envoyé.
''' </summary>
''' <remarks></remarks>
Public Class FRM_SelectReport

    ''' <summary>
    ''' Subfolder name, used both to list reports in Load and to rebuild the full path in FileName.
    ''' </summary>
    Private Folder As String
    ''' <summary>
    ''' Send-info object given by the setter of GetSetInfosEnvoi; its members are resolved at run
    ''' time because it is typed Object.
    ''' </summary>
    Private InfosEnvoi As Object

    'updated 05/01/2007
    Private TypeDeDoc As TypeDoc
    ''' <summary>
    ''' ID passed to getSentInfos; a value of 0 disables the details button, so no query is made for
    ''' it.
    ''' </summary>
    Private IDDoc As Integer
    ''' <summary>
    ''' Tracks whether the details area is shown; it starts as Ferme to match the form being sized
    ''' to MinimumSize.
    ''' </summary>
    Private Etat As EnumEtat
    ''' <summary>
    ''' Set only after the send history loads successfully, so later clicks only resize the form.
    ''' </summary>
    Private DetailsDejaOuvert As Boolean = False
    'end 05/01/2007

    ''' <summary>
    ''' Initialise le document.
    ''' </summary>
    ''' <param name="Folder">Sous-répertoire du répertoire racine de Crystal Report ou se trouvent les rapport.</param>
    ''' <param name="ModeSent">Si <c>True</c> permet de choisir un rapport déjà envoyé à un MedData. Si <c>False</c> le paramètre est ingoré.</param>
    ''' <param name="TypeDeDoc">Le type de document utilisé pour charger les informations sur l'envoi passé par le MedData.</param>
    ''' <param name="IDDoc">l'ID du MedData à consulter.</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal Folder As String, Optional ByVal ModeSent As Boolean = False, Optional ByVal TypeDeDoc As TypeDoc = TypeDoc.Quotation, Optional ByVal IDDoc As Integer = 0)
        MyBase.New()

        'Cet appel est requis par le concepteur Windows Form.
        InitializeComponent()

        Me.Folder = Folder
        Me.Etat = EnumEtat.Ferme
        ' The form starts collapsed; BTN_DETAILS switches it between MinimumSize and MaximumSize.
        Me.Size = Me.MinimumSize


        'updated 05/01/2007
        Me.TypeDeDoc = TypeDeDoc
        Me.IDDoc = IDDoc
        ' Without send mode, RDB_SENT cannot be checked, so the getter of GetSetInfosEnvoi never
        ' writes send details.
        If Not ModeSent Then
            RDB_NOTSENT.Checked = True
            RDB_SENT.Enabled = False
        End If

        If IDDoc = 0 Then Me.BTN_DETAILS.Enabled = False
        'end 05/01/2007

    End Sub

#Region "Event"
    '**********************************************************
    ' Description: Charge la liste des rapports du répertoire
    '              et la liste des imprimantes
    ' Entrée: 
    ' Retours:
    '**********************************************************
    Private Sub FRM_SelectReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitStyle(Me)

        ' An empty report root sends the code to the Else branch, which shows a warning and closes
        ' the dialog with Cancel.
        If Constantes.K_REPORT_FOLDER <> "" Then
            ' For example, a root of C:\Reports and a Folder of Quotes give C:\Reports\Quotes.
            Dim folderReports As New IO.DirectoryInfo(Constantes.K_REPORT_FOLDER & "\" & Folder)
            ' TBX_OTHER stays disabled until RDB_OTHER is checked.
            Me.TBX_OTHER.Enabled = False

            If folderReports.Exists Then
                ' Only .rpt files directly in the folder are listed; the combo shows
                ' FileInfo.Name, which FileName joins back onto the folder path.
                Dim reports() As System.IO.FileInfo = folderReports.GetFiles("*.rpt")

                Me.CBX_REPORT.DisplayMember = "Name"
                Me.CBX_REPORT.DataSource = reports

            Else
                Dim msgErr As New FRM_InfoErreur(ressource.GetString("Title_Configuration"), ressource.GetString("Error_InvalidReportFolder"), 0, FRM_InfoErreur.MessageErreurIcone.Warning, TalvoVia.Mode.Normal, False)
                msgErr.ShowDialog()
                msgErr.Dispose()

                ' Cancel tells the caller that no report was chosen.
                Me.DialogResult = DialogResult.Cancel
                Me.Close()
            End If

            'Updated 06/12/2006
            'define defautl print

            Dim printerDefautl As New Drawing.Printing.PrintDocument()
            ' A new PrintDocument points at the system default printer, so this name becomes the
            ' preselected printer.
            Dim DefaultPrinterForSorties As String = printerDefautl.PrinterSettings.PrinterName()

            Dim FndPrinter As New Drawing.Printing.PrinterSettings()

            'end update 06/12/2006

            For Each item In Drawing.Printing.PrinterSettings.InstalledPrinters
                ' InstalledPrinters yields printer names as strings.
                Dim printerName As String = CStr(item)

                Me.CBX_PRINTER.Items.Add(printerName)

            Next

            ' Setting Text selects the default printer's entry in the list that was just filled.
            Me.CBX_PRINTER.Text = DefaultPrinterForSorties
        Else
            Dim msgErr As New FRM_InfoErreur(ressource.GetString("Title_Report"), ressource.GetString("Error_InvalidReportFolder"), 0, FRM_InfoErreur.MessageErreurIcone.Warning, TalvoVia.Mode.Normal, False)
            msgErr.ShowDialog()
            msgErr.Dispose()

            Me.DialogResult = DialogResult.Cancel
            Me.Close()
        End If
    End Sub

    '**********************************************************
    ' Description: Valide le choix du rapport
    ' Entrée: 
    ' Retours:
    '**********************************************************
    Private Sub BTN_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_OK.Click
        ' On OK the caller reads FileName, GetPrinter and GetSetInfosEnvoi.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    '**********************************************************
    ' Description: Ferme la boîte de dialogue lorsque l'on
    '              clique sur le bouton cancel
    ' Entrée: 
    ' Retours: 
    '**********************************************************
    Private Sub BTN_CANCEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_CANCEL.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

#End Region

#Region "Propriétés"
    '**********************************************************
    ' Description: Retourne le chemin complet du rapport choisi
    ' Entrée: 
    ' Retours:
    '**********************************************************
    Public ReadOnly Property FileName() As String
        Get
            ' An empty selection returns "", which callers can test for.
            If CBX_REPORT.Text <> "" Then
                ' For example, C:\Reports, Quotes and Offer.rpt give C:\Reports\Quotes\Offer.rpt.
                Return Constantes.K_REPORT_FOLDER + "\" + Folder + "\" + CBX_REPORT.Text
            Else
                Return ""
            End If

        End Get
    End Property
#End Region

    Private Sub RDB_SENT_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RDB_SENT.CheckedChanged
        ' Send details can be edited only while the sent option is checked.
        PNL_SENT.Enabled = RDB_SENT.Checked
    End Sub

    '**********************************************************
    ' Description: permet de récupérer les infos dans le NUM et TBX NOTE
    ' Entrée: 
    ' Retours:
    '**********************************************************
    'updated 05/01/2007
    Public Property GetSetInfosEnvoi() As Object
        Get
            ' When the sent option is not checked, the object is returned exactly as the setter
            ' stored it.
            If RDB_SENT.Checked Then
                InfosEnvoi.DateEnvoi = Date.Now()
                InfosEnvoi.NumVersion = NUD_VERSION.Value()
                InfosEnvoi.Remarque = TBX_NOTE.Text
                InfosEnvoi.IDOperateur = User.IDUser
                InfosEnvoi.Autre = Me.TBX_OTHER.Text

                ' If none of the four method buttons is checked, Methode keeps its earlier value.
                If RDB_MAIL.Checked Then
                    InfosEnvoi.Methode = TalvoVia.CCmdClient.MethodEnvoi.Mail
                ElseIf RDB_FAX.Checked Then
                    InfosEnvoi.Methode = TalvoVia.CCmdClient.MethodEnvoi.Fax
                ElseIf RDB_SITA.Checked Then
                    InfosEnvoi.Methode = TalvoVia.CCmdClient.MethodEnvoi.SITA
                ElseIf RDB_OTHER.Checked Then
                    InfosEnvoi.Methode = TalvoVia.CCmdClient.MethodEnvoi.Autre
                End If
                'end 05/01/2007

            End If

            Return InfosEnvoi

        End Get
        Set(ByVal Value As Object)
            ' The getter writes into this stored object, so the setter must run before the getter
            ' when the sent option is checked.
            Me.InfosEnvoi = Value

            'updated 05/01/2007
            Me.NUD_VERSION.Value = InfosEnvoi.NumVersion + 1
            'end 05/01/2007
            If InfosEnvoi.NumVersion = 0 Then
                NUD_VERSION.Maximum = 1
                NUD_VERSION.Minimum = 1
            Else
                NUD_VERSION.Maximum = InfosEnvoi.NumVersion + 1
                NUD_VERSION.Minimum = InfosEnvoi.NumVersion
            End If

        End Set
    End Property
    'end 05/01/2007

    'update 23/02/2007
    Public ReadOnly Property GetPrinter() As String
        Get
            ' Nothing is returned both for preview and for an empty printer name, so a caller
            ' cannot tell the two apart from this value.
            If Me.CHB_PRINT_PREVIEW.Checked Then
                Return Nothing
            Else
                If Me.CBX_PRINTER.Text <> "" Then
                    Return Me.CBX_PRINTER.Text
                Else
                    Return Nothing
                End If
            End If
        End Get
    End Property
    'end update 23/02/2007

    'updated 05/01/2007
#Region "Détails"
    ''' <summary>
    ''' Etat de la boîte de dialogue choix des rapports.
    ''' </summary>
    ''' <remarks></remarks>
    Private Enum EnumEtat
        ''' <summary>
        ''' Ouvert means the details area is shown (MaximumSize); Ferme means it is hidden
        ''' (MinimumSize).
        ''' </summary>
        Ouvert
        Ferme
    End Enum

    ''' <summary>
    ''' Types de documents possibles.
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum TypeDoc
        ''' <summary>
        ''' Selects which service's getSentInfos supplies the send history in BTN_DETAILS_Click.
        ''' </summary>
        Quotation
        RFQ
        Requisition
        PO
        Facture
    End Enum

    Private Sub BTN_DETAILS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_DETAILS.Click
        ' Each click switches the state, the form size and the arrow on the button text.
        Select Case (Me.Etat)
            Case EnumEtat.Ouvert
                Me.Etat = EnumEtat.Ferme
                Me.Size = MinimumSize

                Me.BTN_DETAILS.Text = ressource.GetString("Button_Details") & " >>"

            Case EnumEtat.Ferme
                Me.Etat = EnumEtat.Ouvert
                Me.Size = MaximumSize

                Me.BTN_DETAILS.Text = ressource.GetString("Button_Details") & " <<"

        End Select

        If Not Me.DetailsDejaOuvert Then ' Si la boîte de dialogue à déjà été ouverte il n'est plus nécessaire de
            ' charger les infos en base de données.
            '
            DebutAttente()

            ' msg is declared outside the Try so the Catch can use the document title; it is set
            ' only after getSentInfos returns, so it is still Nothing if that call fails.
            Dim msg As String = Nothing
            Try
                Dim table As DataTable = Nothing
                Select Case (Me.TypeDeDoc)
                    Case TypeDoc.Quotation
                        table = webQuotation.getSentInfos(Me.IDDoc).Tables(0)
                        msg = ressource.GetString("Title_Quotation")

                    Case TypeDoc.RFQ
                        table = webRFQ.getSentInfos(Me.IDDoc).Tables(0)
                        msg = ressource.GetString("Title_RFQ")

                    Case TypeDoc.Requisition
                        table = webRequisition.getSentInfos(Me.IDDoc).Tables(0)
                        msg = ressource.GetString("Title_Requisition")

                    Case TypeDoc.PO
                        table = webPO.getSentInfos(Me.IDDoc).Tables(0)
                        msg = ressource.GetString("Title_PO")

                    Case TypeDoc.Facture
                        table = webCustomerInvoice.getSentInfos(Me.IDDoc).Tables(0)
                        msg = ressource.GetString("Title_Invoice")

                End Select

                Dim str As New System.Text.StringBuilder()

                ' A table with no rows leaves the details text empty.
                For I As Integer = 0 To table.Rows.Count - 1
                    Dim m As String
                    ' Each stored method code is mapped to a localized message; for AUTR, the
                    ' AUTRE text is added in parentheses when it is not empty.
                    Select Case (table.Rows(I)("METHODE"))
                        Case "AUTR"
                            If table.Rows(I)("AUTRE") <> "" Then
                                m = ressource.GetString("Message_ByOther") & " (" & table.Rows(I)("AUTRE") & ")"
                            Else
                                m = ressource.GetString("Message_ByOther")
                            End If

                        Case "FAX"
                            m = ressource.GetString("Message_ByFax")

                        Case "MAIL"
                            m = ressource.GetString("Message_ByMail")

                        Case "SITA"
                            m = ressource.GetString("Message_BySITA")

                    End Select

                    ' Entries are separated by a blank line, with none after the last one.
                    If I <> table.Rows.Count - 1 Then
                        ' Replace runs over the whole builder, which works because each earlier
                        ' entry already had its placeholders filled.
                        str.Append(ressource.GetString("Message_SentInfos")).Replace("%1", table.Rows(I)("DATEENVOI")).Replace("%2", table.Rows(I)("NUMVERSION")).Replace("%3", table.Rows(I)("OPERATEUR")).Replace("%4", m).Replace("%5", table.Rows(I)("REMARQUE")).Append(vbCr & vbLf).Append(vbCr & vbLf)
                    Else
                        str.Append(ressource.GetString("Message_SentInfos")).Replace("%1", table.Rows(I)("DATEENVOI")).Replace("%2", table.Rows(I)("NUMVERSION")).Replace("%3", table.Rows(I)("OPERATEUR")).Replace("%4", m).Replace("%5", table.Rows(I)("REMARQUE"))
                    End If
                Next

                Me.TBX_DETAILS.Text = str.ToString()

                ' This flag is set only after a successful load. After a failure, the next click
                ' queries again.
                Me.DetailsDejaOuvert = True

            Catch ex As Exception
                ' The error dialog shows the message, the stack trace and the document title.
                Dim err As New FRM_Erreur(ressource.GetString("Error_GettingSentInfo"), ex.Message & vbCr & ex.StackTrace, msg, FRM_Erreur.MessageErreurIcone.Error)
                err.ShowDialog()
                err.Dispose()
            End Try

            ' Runs whether or not the load failed, ending the wait started by DebutAttente.
            FinAttente(False)

        End If

    End Sub
#End Region
    'end 05/01/2007

    'updated 01/02/2007
#Region "OtherMethode"
    Private Sub RDB_OTHER_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RDB_OTHER.CheckedChanged
        ' Clearing the text when another method is chosen keeps an old value from reaching
        ' InfosEnvoi.Autre.
        If Me.RDB_OTHER.Checked Then
            Me.TBX_OTHER.Enabled = True
        Else
            Me.TBX_OTHER.Enabled = False
            Me.TBX_OTHER.Text = ""
        End If
    End Sub
#End Region
    'end updated 01/02/2007

    'updated 22/02/2007
#Region "Printer"
    Private Sub CHB_PRINT_PREVIEW_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHB_PRINT_PREVIEW.CheckedChanged
        ' Print preview needs no printer, which matches GetPrinter returning Nothing in that case.
        Me.CBX_PRINTER.Enabled = Not Me.CHB_PRINT_PREVIEW.Checked
        Me.LBL_PRINTER.Visible = Not Me.CHB_PRINT_PREVIEW.Checked
    End Sub
#End Region
    'end updated 22/02/2007


End Class
