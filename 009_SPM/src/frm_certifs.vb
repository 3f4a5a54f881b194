' A dialog for editing the lines of a certificate, working on the object returned by the given
' certificate's Copy rather than on the argument, which the Certif property hands back. The grid,
' the certification combo, the date picker, the trace combo and the organisation box all follow
' bind_certif, which runs over that copy's DTS. Each time the current row changes, the controls
' are refreshed and which of them are enabled is worked out again from the opening mode, the RF
' flag and whether any row is current. m_chargement mutes the event handlers while init binds
' everything. CurrentChanged is then called by hand once.
Option Strict On
Imports System.ComponentModel
Imports SPM.GridTools.GridTools
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports SPM.ExcelTools
Imports FarPoint.Win.Spread
Imports System.ComponentModel.Design
Imports TalvoVia

Public Class frm_certifs

    Private m_cert As CCert
    Private m_mode As SPM_Core.Module1.ModeOuverture
    ''' <summary>
    ''' Stays True until init finishes, so CurrentChanged and the certification combo handler return
    ''' without touching rows while bindings are set up. The parameterless constructor never runs
    ''' init, so there these handlers stay inert.
    ''' </summary>
    Private m_chargement As Boolean = True
    ''' <summary>
    ''' Only in this mode do the detail fields (file, text boxes, date, trace, organisation) become
    ''' editable.
    ''' </summary>
    Private m_modeRF As Boolean = False

    Public Sub New()
        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
    End Sub

    Public Sub New(ByVal certif As CCert, ByVal modeOuverture As SPM_Core.Module1.ModeOuverture, Optional ByVal modeRF As Boolean = False)
        ' Cet appel est requis par le concepteur.

        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        If Me.DesignMode Then Return

        ' A missing certificate becomes an empty one, so Copy is always called on an object.
        If certif Is Nothing Then certif = New CCert
        m_cert = certif.Copy
        m_mode = modeOuverture
        m_modeRF = modeRF

        init()
    End Sub

    ''' <summary>
    ''' Traced by case: ReadOnly disables every listed control. A writable mode with m_modeRF
    ''' enables them all. A writable mode without m_modeRF enables only ok, remove, add and the
    ''' certification combo, and the details stay locked.
    ''' </summary>
    Private Sub setModeOuverture(ByVal mode As SPM_Core.Module1.ModeOuverture)

        Dim enabled As Boolean = False

        If mode <> SPM_Core.Module1.ModeOuverture.[ReadOnly] AndAlso m_modeRF Then enabled = True

        Me.btn_add.Enabled = enabled
        Me.btn_remove.Enabled = enabled
        Me.btn_file.Enabled = enabled
        Me.TextBox1.Enabled = enabled
        Me.dtp.Enabled = enabled
        Me.TextBox3.Enabled = enabled
        Me.btn_ok.Enabled = enabled
        Me.TBT_orga.ReadOnly = Not enabled
        Me.cbx_trace.Enabled = enabled
        Me.cbx_certif.Enabled = enabled

        'Client house -- autoriser la validation même si read only
        If mode <> SPM_Core.Module1.ModeOuverture.[ReadOnly] AndAlso Not m_modeRF Then
            Me.btn_ok.Enabled = True
            Me.btn_remove.Enabled = True
            Me.btn_add.Enabled = True
            Me.cbx_certif.Enabled = True
        End If

    End Sub

    ReadOnly Property Certif() As CCert
        Get
            Return m_cert
        End Get
    End Property

    ''' <summary>
    ''' bind must run before initGrid: the grid takes bind_certif as its source, and its combo
    ''' column reads Bind_certifLibelle, and bind gives both their data.
    ''' </summary>
    Private Sub init()

        'initialisation des données standard
        Dim dt As DataTable = Module1.DonneesStandard.Certifications

        Me.dtp.Format = DateTimePickerFormat.Custom
        Me.dtp.CustomFormat = Module1.DateCell.UserDefinedFormat
        ' Mono's Binding constructor drops its formattingEnabled argument: given back, a null DATECERTIF is
        ' reported through BindingComplete as .NET does rather than thrown, and CurrentChanged unticks the picker.
        Me.dtp.DataBindings("Value").FormattingEnabled = True

        bind()
        'initialisation de la forme
        Me.initGrid()

        Me.setModeOuverture(m_mode)
        ' With no row to edit in a writable mode, the details are locked but add, remove and ok
        ' stay usable so the first line can be created.
        If Me.bind_certif.Current Is Nothing AndAlso Not m_mode = SPM_Core.Module1.ModeOuverture.[ReadOnly] Then
            Me.setModeOuverture(SPM_Core.Module1.ModeOuverture.[ReadOnly])
            Me.btn_add.Enabled = True
            Me.btn_remove.Enabled = True
            Me.btn_ok.Enabled = True
        Else
            Me.setModeOuverture(m_mode)
        End If

        ' IDTiersChanged is the callback that writes the chosen organisation back to the current
        ' row.
        Me.TBT_orga.initControl(AddressOf IDTiersChanged, True, Nothing)

        If m_modeRF Then Me.Text = "Final certificate(s)"
        m_chargement = False
        ' Bindings raised CurrentChanged while m_chargement was True and it returned early, so it
        ' is called once now to sync the date tick and organisation box with the first row.
        bind_certif_CurrentChanged(Me.bind_certif, EventArgs.Empty)

    End Sub

    Private Sub IDTiersChanged(ByVal idTiers As Integer)
        Me.current.IDTIERS_FOUR = idTiers
    End Sub

    ''' <summary>
    ''' The grid is read-only and shows one column: each row's IDCERTIF looked up as its LIBELLE in
    ''' Bind_certifLibelle.
    ''' </summary>
    Private Sub initGrid()

        grid.Columns.Clear()

        grid.AllowUserToAddRows = False
        grid.AllowUserToDeleteRows = True
        grid.AllowUserToResizeRows = False
        grid.AutoGenerateColumns = False
        grid.DataSource = bind_certif
        grid.BackgroundColor = Color.White

        Dim colCertif As New DataGridViewComboBoxColumn
        With colCertif
            .DisplayStyle = DataGridViewComboBoxDisplayStyle.Nothing

            .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .ValueMember = "ID"
            .DisplayMember = "LIBELLE"
            .DataPropertyName = "IDCERTIF"
            .DataSource = Me.Bind_certifLibelle
            .ReadOnly = True
        End With

        grid.Columns.Add(colCertif)
        grid.ReadOnly = True

    End Sub

    Private Sub grid_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles grid.CellFormatting
        ' Mono's combo column shows the certification's id itself, where .NET shows its name (DisplayMember).
        If Type.GetType("Mono.Runtime") Is Nothing OrElse e.Value Is Nothing OrElse IsDBNull(e.Value) Then Return
        ' For example, a cell holding 3 is shown as the label registered for certification id 3.
        e.Value = Module1.DonneesStandard.getLibelleFromId(CDonneeStandard.eTypeDonneeStandard.CERTIFICATION, CInt(e.Value))
        e.FormattingApplied = True
    End Sub

    Private Sub bind()
        Dim ds As DataSet = SPM_Core.Module1.rs_Receipt.getListeTrace
        Me.cbx_trace.DataSource = ds.Tables(0)
        Me.cbx_trace.DisplayMember = "trace"
        Me.cbx_trace.ValueMember = "idtrace"
        Me.Bind_certifLibelle.DataSource = Module1.DonneesStandard
        Me.bind_certif.DataSource = Me.m_cert.DTS
    End Sub

    Private Sub btn_cancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_cancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub btn_ok_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ok.Click
        ' Validate pushes any pending control edit into the row, and EndEdit commits the row
        ' before the dialog closes with OK.
        Me.Validate()
        Me.bind_certif.EndEdit()
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btn_add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_add.Click

        Dim row As dts_certif.TBL_CERTIF_LGNERow = Me.m_cert.DTS.TBL_CERTIF_LGNE.NewTBL_CERTIF_LGNERow
        Me.m_cert.DTS.TBL_CERTIF_LGNE.AddTBL_CERTIF_LGNERow(row)
        ' The ID is set after the row is added, so the count already includes it. With two rows,
        ' the new one gets ID 4. IDCERTIF starts at 1.
        row.ID = Me.m_cert.DTS.TBL_CERTIF_LGNE.Rows.Count + 1
        row.IDCERTIF = 1

        ' Makes the new row current, which fires CurrentChanged so the detail controls show it.
        Me.bind_certif.MoveLast()
        ' Mono raises no CurrentChanged when the first row becomes current, where .NET does, nor shows
        ' the row in the bound boxes, so the type box stayed empty.
        If Me.bind_certif.Count = 1 Then bind_certif_CurrentChanged(Me.bind_certif, EventArgs.Empty) : Me.bind_certif.ResetBindings(False)

    End Sub

    Private Sub btn_remove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_remove.Click
        ' With no current row there is nothing to remove, and the current property would be
        ' unusable.
        If Me.bind_certif.Current Is Nothing Then Return
        Me.bind_certif.RemoveCurrent()
    End Sub

    Private Sub btn_file_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_file.Click

        If Me.bind_certif.Current Is Nothing Then Return
        Dim file As New OpenFileDialog
        file.Multiselect = False

        ' Opens the dialog on the file already recorded for this line, if any.
        If Not Me.current.IsFICHIERNull AndAlso Me.current.FICHIER <> "" Then
            file.FileName = Me.current.FICHIER
        End If

        If file.ShowDialog() = DialogResult.OK Then

            Try
                ' Only the chosen path is stored; ResetBindings makes the bound controls show it.
                Me.current.FICHIER = file.FileName

                Me.bind_certif.ResetBindings(False)
            Catch ex As Exception
                Throw ex
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Casts the binding source's current item to the typed row. Callers that check Current Is
    ''' Nothing first avoid using it with no row current.
    ''' </summary>
    ReadOnly Property current() As dts_certif.TBL_CERTIF_LGNERow
        Get
            Return CType(CType(Me.bind_certif.Current, System.Data.DataRowView).Row, dts_certif.TBL_CERTIF_LGNERow)
        End Get
    End Property

    Private Sub bind_certif_CurrentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles bind_certif.CurrentChanged

        If m_chargement Then Return

        ' No current row: details are locked, but in a writable mode add, remove and ok are
        ' re-enabled so lines can still be managed.
        If bind_certif.Current Is Nothing Then
            Me.setModeOuverture(SPM_Core.Module1.ModeOuverture.[ReadOnly])
            If m_mode <> SPM_Core.Module1.ModeOuverture.[ReadOnly] Then
                Me.btn_add.Enabled = True
                Me.btn_remove.Enabled = True
                Me.btn_ok.Enabled = True
            End If
            Return
        Else
            Me.setModeOuverture(m_mode)
        End If

        ' An unset DATECERTIF shows as an unticked picker.
        Me.dtp.Checked = Not Me.current.IsDATECERTIFNull

        ' Ids of 0 or less count as no organisation and clear the box.
        If Not Me.current.IsIDTIERS_FOURNull AndAlso Me.current.IDTIERS_FOUR > 0 Then
            Me.TBT_orga.initIdTiers(Me.current.IDTIERS_FOUR)
        Else
            Me.TBT_orga.Clear()
        End If


    End Sub

#Region " select product control "

    Private Sub cbx_certif_SelectedValueChanged(sender As Object, e As System.EventArgs) Handles cbx_certif.SelectedValueChanged
        If m_chargement Then Exit Sub
        ' Returns unless the sender carries the certification combo's name.
        If CType(sender, ComboBox).Name <> Me.cbx_certif.Name Then Return

        ' Writes the chosen id into the row. EndEdit and ResetBindings then push it to the grid,
        ' whose column shows the new label.
        Me.current.IDCERTIF = CInt(Me.cbx_certif.SelectedValue)

        Me.bind_certif.EndEdit()
        Me.bind_certif.ResetBindings(False)
    End Sub


#End Region

    Private Sub frm_certifs_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

End Class
