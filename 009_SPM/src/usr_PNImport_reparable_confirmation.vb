' Checks the per-row repairable values read from the column chosen on the previous page and shows
' them for confirmation. Each row of the filtered sheet DtsRawFiltre is paired by position with an
' entry of m_obj.Result, and that entry gets FlgReparable and FlgValidReparable set here. A
' display table holding the values plus Unvalid and PNISVALID flags feeds the grid, the counting
' labels and the checkbox filter. The page moves on by itself when no column was chosen or when no
' value is unvalid.
Imports DRADEREX_Wizard
Imports DRADEREX_DBTools

Public Class usr_PNImport_reparable_confirmation

    Private m_obj As CWiz_importObject_PNImport

    Private m_chargement As Boolean = False
    Private m_bind As CBindingSourceNotSortable = New CBindingSourceNotSortable

    Public Overrides Sub EnterFromNext()
        MyBase.EnterFromNext()
        m_obj = CType(m_process.DataObject, CWiz_importObject_PNImport)
        DebutAttente()

        ' No column means every row counts as valid for this step, and the page is skipped.
        If m_obj.colReparable = 0 Then
            m_obj.FlgValidReparable = True
            Process.WizForm.goNext()
        Else
            Dim dts As DataSet = New DataSet
            Dim dtst As DataTable = New DataTable
            dtst.Columns.Add("PN")
            dtst.Columns.Add("Repairable")
            dtst.Columns.Add("Unvalid", GetType(Boolean))
            dtst.Columns.Add("PNISVALID", GetType(Boolean))
            dts.Tables.Add(dtst)

            Dim dtstafaire As DataSet = CType(Process.DataObject, CWiz_importObject_PNImport).DtsRawFiltre
            Dim dtr As DataRow
            Dim lRepairable As String

            ' Result(lindex) must exist for every filtered row and be in the same order, or the
            ' lookups below fail or pair the wrong rows.
            For lindex As Integer = 0 To dtstafaire.Tables(0).Rows.Count - 1
                dtr = dts.Tables(0).NewRow


                lRepairable = dtstafaire.Tables(0).Rows(lindex).Item(m_obj.colReparable).ToString
                dtr(0) = dtstafaire.Tables(0).Rows(lindex).Item(m_obj.ColPNIndex).ToString
                dtr(1) = lRepairable
                dtr(2) = False
                dtr(3) = m_obj.Result(lindex).PNISValid
                m_obj.Result(lindex).FlgValidReparable = True
                ' Only the exact strings "0" and "1" are accepted. For example, "1" gives
                ' FlgReparable True, while "Y", " 1" or an empty cell marks the row Unvalid and
                ' leaves FlgReparable unchanged.
                If lRepairable = "0" Then
                    m_obj.Result(lindex).FlgReparable = False
                Else
                    If lRepairable = "1" Then
                        m_obj.Result(lindex).FlgReparable = True
                    Else
                        dtr(2) = True
                        m_obj.Result(lindex).FlgValidReparable = False
                    End If
                End If
                dts.Tables(0).Rows.Add(dtr)
            Next
            bind.DataSource = dts
            bind.DataMember = dts.Tables(0).TableName
            grid.DataSource = bind
            grid.Columns("Repairable").Width = 60
            grid.Columns("Unvalid").Width = 60
            grid.Columns("PNISVALID").Visible = False
            ' Rows whose part number is not valid stay in the table but are hidden and left out of
            ' the counts. Example: values "1", "0" and "Y" on valid part numbers give 3 lines, 2
            ' valid and 1 unvalid.
            bind.Filter = "PNISVALID = 1 "
            lbl_lignes.Text = dts.Tables(0).Select("PNISVALID = 1").Length.ToString & " lines :"
            lbl_valid.Text = dts.Tables(0).Select("Unvalid = 0 and PNISVALID = 1").Length.ToString & " valid serialisable information"
            lbl_unvalid.Text = dts.Tables(0).Select("Unvalid = 1 and PNISVALID = 1").Length.ToString & " unvalid serialisable information"
            ' This check covers all rows, hidden ones included, so an unvalid value on a row with
            ' an invalid part number also keeps the page open.
            If dts.Tables(0).Select("Unvalid = 1").Length = 0 Then
                Process.WizForm.goNext()
            End If
        End If

        ' Runs after goNext as well, so the DebutAttente call above is closed on every path.
        FinAttente(False)
    End Sub

    Public Overrides Sub EnterFromBack()
        MyBase.EnterFromBack()
        ' Coming back from the following page continues one more step back instead of stopping
        ' here.
        m_process.MovePrevious(1)
    End Sub

    Private Sub usr_PNImport_reparable_confirmation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
    End Sub

    ''' <summary>
    ''' Unvalid rows do not block moving on; they only leave FlgValidReparable False in their Result
    ''' entry.
    ''' </summary>
    Public Overrides Function AllowNext() As Boolean
        AllowNext = True
    End Function

    Public Overrides ReadOnly Property LeftName() As String
        Get
            Return "Confirm repairable"
        End Get

    End Property

    Private Sub chk_notFound_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_notFound.CheckedChanged
        If chk_notFound.Checked = True Then
            ' Either choice keeps the PNISVALID = 1 filter, so the grid matches the counts.
            bind.Filter = "Unvalid = 1 and PNISVALID = 1"
        Else
            bind.Filter = "PNISVALID = 1 "
        End If

    End Sub
End Class
