' Lets the user pick a .rpt report file from a folder made from Constantes.K_REPORT_FOLDER and the
' print infos' folder name, choose a printer or preview, and optionally record that the document
' was sent. The constructor runs init, which fills the report and printer lists, then calls
' initDetails to show the send history and initVersion to propose the next version number. On OK,
' updateInfosEnvoi adds a send row only when rb_sent is checked, saves it through m_printInfos and
' accepts the changes. The caller then reads FileName, GetPrinter and isSent; all of these share
' m_printInfos.
Option Explicit On
Imports System.IO
Imports TalvoVia

Public Class FRM_SelectReportNew
#Region "Attributes"
    ''' <summary>
    ''' Supplies the folder name, the document whose InfosEnvoi dataset is read and extended, and
    ''' the save call.
    ''' </summary>
    Private m_printInfos As CPrinterInfos
    ''' <summary>
    ''' True means the next Details click expands the form; it flips after every click.
    ''' </summary>
    Private m_etatDetail As Boolean = True
    Private m_isSent As Boolean = False
#End Region
#Region "Constructor"
    Public Sub New(ByVal printInfos As CPrinterInfos)

        ' Cet appel est requis par le concepteur.
        InitializeComponent()
        
        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().

        m_printInfos = printInfos

        ' init reads m_printInfos, so it must run after the field is assigned.
        init()

        
    End Sub
#End Region
#Region "Methods"
    Private Sub init()
        ' Gives the path K_REPORT_FOLDER\folderName, which FileName rebuilds the same way.
        Dim di As New DirectoryInfo(Constantes.K_REPORT_FOLDER & "\" & m_printInfos.getFolderName())
        Dim fiArr() As FileInfo
        Dim defaultPrinter As String
        Dim printDoc As Drawing.Printing.PrintDocument
        Dim printerSettings As Drawing.Printing.PrinterSettings

        TBX_OTHER.Enabled = False

        If di.Exists Then
            fiArr = di.GetFiles("*.rpt")
            CBX_REPORT.DisplayMember = "Name"
            ' Because DisplayMember is Name, CBX_REPORT.Text holds only the bare file name, and
            ' FileName joins it back onto the folder.
            CBX_REPORT.DataSource = fiArr
        Else
            Dim error_not_a_valid_report_folder_dialog As New FRM_InfoErreur(ressource.GetString("Title_Configuration"), _
                                                                                ressource.GetString("Error_InvalidReportFolder"), _
                                                                                0, FRM_InfoErreur.MessageErreurIcone.Warning)
            error_not_a_valid_report_folder_dialog.ShowDialog()
            error_not_a_valid_report_folder_dialog.Dispose()

            ' Setting Cancel before Close lets the caller treat a missing folder as a cancelled
            ' dialog; the rest of init still runs afterwards.
            DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.Close()
        End If

        printDoc = New Drawing.Printing.PrintDocument()
        ' A fresh PrintDocument's settings name the system default printer, which becomes the
        ' preselected entry.
        defaultPrinter = printDoc.PrinterSettings.PrinterName
        printerSettings = New Drawing.Printing.PrinterSettings()
        For Each printer As String In Drawing.Printing.PrinterSettings.InstalledPrinters

            Me.CBX_PRINTER.Items.Add(printer)

        Next
        Me.CBX_PRINTER.Text = defaultPrinter

        ' The form starts collapsed, which matches m_etatDetail starting True.
        Me.Size = MinimumSize
        initDetails()
        initVersion()
    End Sub


    Private Sub initVersion()
        Dim numVersion As Integer = 0

        If Not m_printInfos.Doc.InfosEnvoi Is Nothing Then
            For Each infosEnvoiRow As DTS_InfosEnvoi.TBL_EXC_INFOSENVOICMDFOURRow In m_printInfos.Doc.InfosEnvoi.TBL_EXC_INFOSENVOICMDFOUR.Rows
                If Not infosEnvoiRow.IsNUMVERSIONNull Then
                    ' The >= test keeps the largest version and skips rows with a null NUMVERSION.
                    ' For versions 1, 3 and 2 it keeps 3, so 4 is proposed; with no dataset or no
                    ' rows it proposes 1.
                    If infosEnvoiRow.NUMVERSION >= numVersion Then
                        numVersion = infosEnvoiRow.NUMVERSION
                    End If
                End If
            Next
        End If
        nup_update.Value = numVersion + 1

    End Sub
    Private Sub initDetails()
        Dim methodeText As String
        Dim methodeSTRING As String
        Dim content As String

        If m_printInfos.Doc.InfosEnvoi Is Nothing Then
            Return
        End If

        ' Each row is appended as a paragraph built from the localized template, with %1 to %5
        ' replaced in turn.
        For Each row As DTS_InfosEnvoi.TBL_EXC_INFOSENVOICMDFOURRow In m_printInfos.Doc.InfosEnvoi.TBL_EXC_INFOSENVOICMDFOUR.Rows
            '"Envoi le %1 ( version %2 ) par %3 via %4 : %5"
            methodeSTRING = row.METHODE
            ' METHODE holds CStr of the enum value, which is the same form updateInfosEnvoi
            ' writes.
            If methodeSTRING = CStr(CPrinterInfos.METHODE_ENVOI.AUTRE) Then
                If Not row.IsAUTRENull Then
                    methodeText = GetLocalStr("Message_ByOther") & " (" & row.AUTRE & ")"
                Else
                    methodeText = GetLocalStr("Message_ByOther")
                End If
            ElseIf methodeSTRING = CStr(CPrinterInfos.METHODE_ENVOI.BY_FAX) Then
                methodeText = GetLocalStr("Message_ByFax")
            ElseIf methodeSTRING = CStr(CPrinterInfos.METHODE_ENVOI.BY_MAIL) Then
                methodeText = GetLocalStr("Message_ByMail")
            ElseIf methodeSTRING = CStr(CPrinterInfos.METHODE_ENVOI.BY_SITA) Then
                methodeText = GetLocalStr("Message_BySITA")
            End If

            content = GetLocalStr("Message_SentInfos")

            ' The date uses DateCell.UserDefinedFormat; a null version is blanked just below.
            content = content.Replace("%1", row.DATEENVOI.ToString(DateCell.UserDefinedFormat))
            If row.IsNUMVERSIONNull Then
                content = content.Replace("%2", "")
            Else
                content = content.Replace("%2", row.NUMVERSION)
            End If
            content = content.Replace("%3", User.Prenom & " " & User.Nom)
            content = content.Replace("%4", methodeText)
            content = content.Replace("%5", row.REMARQUE)
            content &= vbCrLf & vbCrLf

            TBX_DETAILS.Text &= content
        Next
    End Sub

    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        ' The send record is saved before the dialog returns OK.
        updateInfosEnvoi()

        Me.DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub

    Private Sub btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Cancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel

    End Sub

    Private Sub btn_Details_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Details.Click
        If m_etatDetail Then

            Me.Size = MaximumSize
            btn_Details.Text = GetLocalStr("Button_Details") & " <<"
        Else

            Me.Size = MinimumSize
            btn_Details.Text = GetLocalStr("Button_Details") & " >>"
        End If
        m_etatDetail = Not m_etatDetail

    End Sub
#End Region
#Region "Properties"
    Public ReadOnly Property FileName() As String
        Get
            ' An empty selection gives "" rather than the bare folder path.
            If CBX_REPORT.Text <> "" Then
                Return Constantes.K_REPORT_FOLDER & "\" & m_printInfos.getFolderName() & "\" & CBX_REPORT.Text
            End If
            Return ""
        End Get
    End Property
    Public ReadOnly Property GetPrinter() As String
        Get
            ' Nothing is returned both for preview and when no printer is named.
            If Me.CHB_PRINT_PREVIEW.Checked Then
                Return Nothing
            Else
                If CBX_PRINTER.Text <> "" Then
                    Return CBX_PRINTER.Text
                Else
                    Return Nothing
                End If
            End If
        End Get
    End Property

    Private Sub updateInfosEnvoi()
        Dim row As DTS_InfosEnvoi.TBL_EXC_INFOSENVOICMDFOURRow

        ' Nothing is recorded unless the user marked the document as sent.
        If Not rb_sent.Checked Then
            Return
        End If

        If m_printInfos.Doc.InfosEnvoi Is Nothing Then
            ' The dataset is created on the first recorded send.
            m_printInfos.Doc.InfosEnvoi = New DTS_InfosEnvoi()
        End If


        row = m_printInfos.Doc.InfosEnvoi.TBL_EXC_INFOSENVOICMDFOUR.NewTBL_EXC_INFOSENVOICMDFOURRow()
        row.DATEENVOI = DateTime.Now

        ' AUTRE stays null when the box is empty, so initDetails shows the plain "other" label.
        If Not TBX_OTHER.Text = "" Then
            row.AUTRE = TBX_OTHER.Text
        End If

        row.IDOPERATEUR = User.IDUser
        row.NUMVERSION = CInt(nup_update.Value)
        row.REMARQUE = TBX_NOTE.Text

        ' If no method button is checked, METHODE is left unset.
        If RDB_MAIL.Checked Then
            row.METHODE = CStr(CPrinterInfos.METHODE_ENVOI.BY_MAIL)
        ElseIf RDB_FAX.Checked Then
            row.METHODE = CStr(CPrinterInfos.METHODE_ENVOI.BY_FAX)
        ElseIf RDB_SITA.Checked Then
            row.METHODE = CStr(CPrinterInfos.METHODE_ENVOI.BY_SITA)
        ElseIf RDB_OTHER.Checked Then
            row.METHODE = CStr(CPrinterInfos.METHODE_ENVOI.AUTRE)
        End If


        m_isSent = True
        m_printInfos.Doc.InfosEnvoi.TBL_EXC_INFOSENVOICMDFOUR.AddTBL_EXC_INFOSENVOICMDFOURRow(row)

        ' AcceptChanges runs after saveInfosEnvoi, so the new row is still in the Added state
        ' while it is saved.
        m_printInfos.saveInfosEnvoi()
        m_printInfos.Doc.InfosEnvoi.AcceptChanges()
    End Sub


#End Region

    Private Sub rb_sent_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_sent.CheckedChanged
        ' The send detail controls can only be edited while rb_sent is checked.
        pnl_sent.Enabled = rb_sent.Checked
    End Sub

    Private Sub RDB_OTHER_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RDB_OTHER.CheckedChanged
        ' init disables TBX_OTHER at start, and it stays enabled only while RDB_OTHER is checked.
        TBX_OTHER.Enabled = RDB_OTHER.Checked
    End Sub

    ''' <summary>
    ''' True only after updateInfosEnvoi has added and saved a row during this dialog.
    ''' </summary>
    Public ReadOnly Property isSent() As Boolean
        Get
            Return m_isSent
        End Get
    End Property
End Class
