' Base MDI child window for a document: the shared open and create methods build a window of the
' given subclass, attach it to m_MDI, apply user rights and load it, while the overridable members
' that throw InException must be supplied by each subclass. initDroit reads the CATEGORIES table
' of the user rights to set the opening mode held in Doc, and that mode then drives refresh and
' close. Save, refresh and close consult Modified and ask the user before writing or dropping
' changes, and m_forceClose lets a close skip those questions.
Partial Public Class CDocMDI
    Inherits Form
    Implements IDoc, I_MdiDocument

    ''' <summary>
    ''' Result of verifChampsObligatoires as used by SaveDocument: NotOk blocks with a message,
    ''' AlertOK saves without asking, Ok asks first, and AlertNotOK matches no branch there, so
    ''' nothing is saved and nothing is shown.
    ''' </summary>
    Public Enum eResultatValidation
        Ok
        NotOk
        AlertOK
        AlertNotOK
    End Enum

    ''' <summary>
    ''' Database id of the loaded document; 0 until set, and open refuses 0.
    ''' </summary>
    Private m_id As Integer
    Private m_doc As CDoc = New CDoc
    Public ReadOnly Property Doc() As CDoc
        Get
            Return m_doc
        End Get
    End Property
    ''' <summary>
    ''' Filled by initDroit from the CREER column of the Category_CustomerInvoice row; stays False
    ''' when no such row exists.
    ''' </summary>
    Private m_droitFacturation As Boolean = False
    Protected ReadOnly Property DroitFacturation() As Boolean
        Get
            Return m_droitFacturation
        End Get
    End Property

    ''' <summary>
    ''' Set by forceClose before closing so that docClose skips the save question and the
    ''' reservation cancel.
    ''' </summary>
    Protected m_forceClose As Boolean = False
    Public Overridable ReadOnly Property Modified() As Boolean
        Get
            Throw New InException
        End Get
    End Property
    Protected Overridable Function save() As Boolean
        Throw New InException
    End Function

    Public Shared Sub open(Of theType As {New, CDocMDI})(ByVal id As Integer)
        ' Nothing compared with an Integer is 0, so this rejects id 0.
        If id = Nothing Then
            Throw New Exception("CDocMdi.open : id 0 invalide")
        End If

        ' Children of another form type fail the cast and are skipped by the empty Catch; a child
        ' already showing the same id is restored and focused instead of opening a second window.
        For Each ptr In m_MDI.MdiChildren
            Try
                Dim doc As theType = CType(ptr, theType)
                If doc.Id > 0 AndAlso doc.Id = id Then
                    ptr.WindowState = FormWindowState.Normal
                    ptr.Focus()
                    Exit Sub
                End If
            Catch ex As System.InvalidCastException

            End Try
        Next

        DebutAttente()
        Dim newDoc As New theType
        ' Id and MdiParent are set before open, and rights are applied before loadDocument so the
        ' opening mode is known during the load.
        newDoc.Id = id
        newDoc.MdiParent = m_MDI
        ' The base open only runs initDroit and returns True, so this branch is always taken.
        If newDoc.open(Of theType)() Then
            newDoc.loadDocument(id)
            CLastDocumentsManager.getInstance().addDocuments(newDoc.getNumdoc(), newDoc.getTypeDocument())
            newDoc.Doc.ChargementEnCours = True
            newDoc.Show()
        End If
        FinAttente()
    End Sub
    Public Shared Function create(Of theType As {New, CDocMDI})() As theType
        DebutAttente()
        Dim newDoc As New theType
        newDoc.MdiParent = m_MDI
        ' Setting NOUVEAU before open makes initDroit stop at the rights row without changing the
        ' mode; no id is set or loaded for a new document.
        newDoc.ModeOuverture = SPM_Core.Module1.ModeOuverture.NOUVEAU
        If newDoc.open(Of theType)() Then
            newDoc.Show()
        End If
        FinAttente()

        Return newDoc
    End Function
    Protected Overridable Sub loadDocument(ByVal id As Integer)
        Throw New InException
    End Sub
    Protected Function open(Of theType As {New, CDocMDI})() As Boolean
        initDroit()
        Return True
    End Function
    Protected Overridable Sub InitModeOuverture()
        Throw New InException
    End Sub
    ''' <summary>
    ''' Label of the CATEGORIES row that gives this window's read and modify rights; subclasses
    ''' return their own category.
    ''' </summary>
    Protected Overridable Function getNomDroits() As String
        Return "Category_Exchange"
    End Function

    Public Property ModeOuverture() As SPM_Core.Module1.ModeOuverture
        Get
            Return m_doc.ModeOuverture
        End Get
        Set(ByVal value As SPM_Core.Module1.ModeOuverture)
            m_doc.ModeOuverture = value
        End Set
    End Property

    Protected Sub initDroit()
        Dim nomDroit As String = getNomDroits()
        ' Each row labelled Category_CustomerInvoice overwrites the flag, so with duplicates the
        ' last one wins; the Item values convert to Boolean implicitly.
        For cpt As Integer = 0 To SPM_Core.Module1.DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
            If SPM_Core.Module1.DroitsUtilisateur.Tables("CATEGORIES").Rows(cpt).Item("LIBELLE") = "Category_CustomerInvoice" Then
                m_droitFacturation = SPM_Core.Module1.DroitsUtilisateur.Tables("CATEGORIES").Rows(cpt).Item("CREER")
            End If
        Next

        For k As Integer = 0 To SPM_Core.Module1.DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
            Dim Libelle As String = SPM_Core.Module1.DroitsUtilisateur.Tables("CATEGORIES").Rows(k).Item("LIBELLE")
            If Libelle = nomDroit Then
                Dim lecture As Boolean
                Dim modif As Boolean


                lecture = SPM_Core.Module1.DroitsUtilisateur.Tables("CATEGORIES").Rows(k).Item("CONSULTER")
                modif = SPM_Core.Module1.DroitsUtilisateur.Tables("CATEGORIES").Rows(k).Item("MODIFIER")

                ' A new document keeps NOUVEAU, and the whole method ends at the first matching
                ' row.
                If ModeOuverture = SPM_Core.Module1.ModeOuverture.NOUVEAU Then
                    Exit Sub
                End If
                ' MODIFIER overrides CONSULTER: both True gives MODIFICATION, CONSULTER alone
                ' gives CONSULTATION, and neither leaves the mode as it was.
                If lecture Then
                    ModeOuverture = SPM_Core.Module1.ModeOuverture.CONSULTATION
                End If
                If modif Then
                    ModeOuverture = SPM_Core.Module1.ModeOuverture.MODIFICATION
                End If

            End If
        Next

    End Sub

    Public Overridable ReadOnly Property DocType() As TalvoVia.CDeleteDoc_Infos.eTypeDocument Implements IDoc.DocType
        Get
            Throw New InException
        End Get
    End Property

    Public Property Id() As Integer Implements IDoc.Id
        Get
            Return m_id
        End Get
        Set(ByVal value As Integer)
            m_id = value
        End Set
    End Property
    Public Overridable ReadOnly Property CanBeCancel() As Object
        Get
            Return False
        End Get
    End Property
    Public Overridable ReadOnly Property CanBePrint() As Object Implements I_MdiDocument.CanBePrint
        Get
            Return False
        End Get
    End Property
    Public Overridable ReadOnly Property CanBeRefresh() As Object Implements I_MdiDocument.CanBeRefresh
        Get
            Return False
        End Get
    End Property
    Public Overridable Sub CancelDocument() Implements I_MdiDocument.CancelDocument
        Throw New InException
    End Sub
    Public Sub CloseDocument() Implements I_MdiDocument.CloseDocument
        Me.Close()
    End Sub
    Public Overridable ReadOnly Property MenuEnable() As Object Implements I_MdiDocument.MenuEnable
        Get
            Return False
        End Get
    End Property
    Public Overridable Sub PrintDocument() Implements I_MdiDocument.PrintDocument
        Throw New InException
    End Sub

    ''' <summary>
    ''' m_forceClose is set before CloseDocument so the FormClosing handler sees it.
    ''' </summary>
    Public Overridable Sub forceClose(ByVal request As CRequestObject) Implements IDoc.forceClose
        m_forceClose = True
        CloseDocument()
    End Sub

    ''' <summary>
    ''' Called with the request of another document; a new document has nothing saved to reload, so
    ''' it is left alone.
    ''' </summary>
    Public Overridable Sub refresh(ByVal request As CRequestObject) Implements IDoc.refresh
        If Doc.ModeOuverture = SPM_Core.Module1.ModeOuverture.NOUVEAU Then
            Exit Sub
        End If
        ' With unsaved edits the user is asked, with the message naming this document's number and
        ' the sender's; Yes reloads and drops the edits, No keeps them. FinAttente runs before the
        ' prompt and again after it on both answers.
        If Me.Modified Then
            FinAttente()
            Dim message As String = GetLocalStr("Warning_RefreshFromAnotherDoc")
            message = message.Replace("$DOCTOREFRESH$", getNumdoc())
            message = message.Replace("$DOCSENDER$", request.Numdoc)
            If MessageBox.Show(message, GetLocalStr("Title_Warning"), MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                DebutAttente()
                loadDocument(Id)
                FinAttente()
            End If
            FinAttente()
        Else
            DebutAttente()
            loadDocument(Id)
            FinAttente()
        End If
    End Sub

    ''' <summary>
    ''' OK on the unsaved-changes warning reloads and loses the edits, Cancel keeps them; an
    ''' unmodified document reloads without asking.
    ''' </summary>
    Public Overridable Sub RefreshDocument() Implements I_MdiDocument.RefreshDocument
        If Doc.ModeOuverture = SPM_Core.Module1.ModeOuverture.NOUVEAU Then
            Exit Sub
        End If
        If Me.Modified Then
            If SPM.MsgBox("Message_NoSavedDocument", "Title_Warning", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
        End If

        DebutAttente()
        loadDocument(Id)
        FinAttente()
    End Sub
    Public Sub SaveDocument() Implements I_MdiDocument.SaveDocument
        Dim result As eResultatValidation

        ' An unmodified document is not saved at all; verifRefClient, True by default, can veto
        ' before the mandatory-field check.
        If Me.Modified Then
            If Not verifRefClient() Then
                Exit Sub
            End If

            result = verifChampsObligatoires()
            If result = eResultatValidation.NotOk Then
                MessageBox.Show(GetLocalStr("Message_CantBeSaved"), getTitleHeader(), MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                Exit Sub
            ElseIf result = eResultatValidation.AlertOK Then
                ' Only a successful save registers the document number and type with
                ' CLastDocumentsManager.
                If save() Then
                    CLastDocumentsManager.getInstance().addDocuments(getNumdoc(), getTypeDocument())
                End If
            ElseIf result = eResultatValidation.Ok Then
                If MessageBox.Show(ressource.GetString("Question_Save"), getTitleHeader(), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                    If save() Then
                        CLastDocumentsManager.getInstance().addDocuments(getNumdoc(), getTypeDocument())
                    End If
                End If
            End If
        End If

    End Sub
    Protected Sub docClose(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' A forced close skips the question and the reservation cancel but still runs
        ' updateDescriptors below.
        If Not m_forceClose Then
            Doc.ChargementEnCours = True
            If Me.Modified Then
                Dim result As DialogResult

                result = MessageBox.Show(ressource.GetString("Question_SaveBeforeClosing"), getTitleHeader(), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                ' Yes with a failed save, or Cancel, keeps the window open with DialogResult
                ' Abort; a successful save sets Yes and runs updateDescriptors here and again at
                ' the end; No closes without saving.
                If result = Windows.Forms.DialogResult.Yes Then
                    If Not save() Then
                        e.Cancel = True
                        Me.DialogResult = Windows.Forms.DialogResult.Abort
                        Exit Sub
                    Else
                        updateDescriptors()
                        Me.DialogResult = Windows.Forms.DialogResult.Yes
                    End If
                ElseIf result = Windows.Forms.DialogResult.Cancel Then
                    e.Cancel = True
                    Me.DialogResult = Windows.Forms.DialogResult.Abort
                    Exit Sub
                End If
            End If

            ' A document still NOUVEAU when closed has tryToAnnuleResa called with its format id
            ' and number.
            If ModeOuverture = SPM_Core.Module1.ModeOuverture.NOUVEAU Then
                webDocType.tryToAnnuleResa(getIdFormat, getNumdoc, 0)
            End If
        End If
        updateDescriptors()
    End Sub

    ''' <summary>
    ''' Empty hook run when the window closes; subclasses override it.
    ''' </summary>
    Protected Overridable Sub updateDescriptors()
    End Sub

    Public Overridable Function getIdFormat() As Integer
        Throw New InException
    End Function
    Public Overridable Function getNumdoc() As String
        Throw New InException
    End Function
    Public Overridable Function getTypeDocument() As TalvoVia.TypeDocument
        Throw New InException
    End Function
    Public Overridable Function getTitleHeader() As String
        Throw New InException
    End Function
    Protected Overridable Function verifChampsObligatoires() As eResultatValidation
        Throw New InException
    End Function
    Private Sub CDocMDI_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        docClose(e)
    End Sub

    ''' <summary>
    ''' Mono's close validates every box of the window and its binding writes each one back, changed or not, so a window
    ''' closed right after its save reported changes; .NET's close validates the focused box, and only when it was typed
    ''' into. Under Mono the close validates the focused box when it shows something else than its data.
    ''' </summary>
    Public Overrides Function ValidateChildren() As Boolean
        ' Type.GetType("Mono.Runtime") finds a type only under Mono, so .NET keeps the base
        ' validation; under Mono the result is always True, so validation never stops the close.
        If Type.GetType("Mono.Runtime") Is Nothing Then Return MyBase.ValidateChildren()
        Return ValideFocaliseModifie(Me)
    End Function

    ''' <summary>
    ''' Mono's close validation of a window: its focused box, when it shows something else than its data. The windows
    ''' that are no CDocMDI (the customer's) call it from their own ValidateChildren.
    ''' </summary>
    Friend Shared Function ValideFocaliseModifie(ByVal Fenetre As ContainerControl) As Boolean
        ' Validation runs through MDI.ValideControleActif only when the control returned by
        ' MDI.ControleFocalise has a binding whose shown value differs from its data; otherwise
        ' nothing is validated and True is still returned.
        Dim Controle As Control = MDI.ControleFocalise(Fenetre)
        If Controle IsNot Nothing AndAlso Controle.DataBindings.Cast(Of Binding)().Any(AddressOf AutreQueSaDonnee) Then MDI.ValideControleActif(Fenetre)
        Return True
    End Function

    ''' <summary>
    ''' Compares what a bound control shows with the value in its current data item, formatting
    ''' IFormattable data with the binding's FormatString and FormatInfo when the control shows a
    ''' string. A Double 12.5 with FormatString N2 becomes 12.50 under a culture using a dot,
    ''' matching a box showing 12.50, so no validation runs.
    ''' </summary>
    Private Shared Function AutreQueSaDonnee(ByVal Liaison As Binding) As Boolean
        ' An inactive binding, or one with no current item, counts as unchanged.
        If Not Liaison.IsBinding OrElse Liaison.BindingManagerBase.Current Is Nothing Then Return False
        Dim Donnee As Object = ComponentModel.TypeDescriptor.GetProperties(Liaison.BindingManagerBase.Current)(Liaison.BindingMemberInfo.BindingField).GetValue(Liaison.BindingManagerBase.Current)
        Dim Affiche As Object = ComponentModel.TypeDescriptor.GetProperties(Liaison.Control)(Liaison.PropertyName).GetValue(Liaison.Control)
        If TypeOf Affiche Is String AndAlso TypeOf Donnee Is IFormattable Then Donnee = CType(Donnee, IFormattable).ToString(Liaison.FormatString, Liaison.FormatInfo)
        Return Convert.ToString(Affiche) <> Convert.ToString(Donnee)
    End Function

    ''' <summary>
    ''' Hook that can stop SaveDocument before field validation; the base accepts.
    ''' </summary>
    Protected Overridable Function verifRefClient() As Boolean
        Return True
    End Function

End Class

''' <summary>
''' Thrown by the members of CDocMDI that each subclass has to override.
''' </summary>
Public Class InException
    Inherits System.Exception
    Sub New()
        MyBase.New("Must be override.")
    End Sub
End Class
