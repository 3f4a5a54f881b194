''' <summary>
''' Checks the serialised flag column chosen on the previous step, row by row, and shows an audit
''' grid. It writes FlgSerialise and FlgValidSerialise into each entry of the import object's
''' Result. When no column was chosen, or no row has an invalid flag, it moves to the next step by
''' itself. The audit grid shows only rows whose part number is valid, and the check box narrows it
''' further to rows with invalid flags.
''' </summary>
Public Class usr_PNImport_serialise_confirmation
    Inherits AMS_Wizard.USR_Wizard
    Dim m_obj As CWiz_importObject_PNImport
    Dim m_chargement As Boolean = False
    Dim m_bind As New CBindingSourceNotSortable
    Public Overrides Sub EnterFromNext()
        MyBase.EnterFromNext()
        m_obj = m_process.DataObject
        Module1.DebutAttente()
        ' With no flag column there is nothing to check, so the step marks the import valid and
        ' moves straight on.
        If m_obj.colSerialise = 0 Then
            m_obj.FlgValidSerialise = True
            Process.WizForm.goNext()
        Else
            ''create a dataset for audit control 
            Dim dst As New DataSet
            Dim dstRaw As DataSet
            ' Audit table columns: the PN text, the raw flag text, whether that flag is invalid,
            ' and the row's own PNISValid.
            Dim tbl As New DataTable
            tbl.Columns.Add("PN")
            tbl.Columns.Add("Serialized")
            tbl.Columns.Add("Unvalid", GetType(Boolean))
            tbl.Columns.Add("PNISVALID", GetType(Boolean))
            dst.Tables.Add(tbl)
            dstRaw = CType(Process.DataObject, CWiz_importObject_PNImport).DtsRawFiltre
            Dim row As DataRow
            Dim i, valeur As Integer
            Dim FlgSerialiseValue As String
            For i = 0 To dstRaw.Tables(0).Rows.Count - 1
                row = dst.Tables(0).NewRow
                FlgSerialiseValue = dstRaw.Tables(0).Rows(i).Item(m_obj.colSerialise).ToString
                row.Item(0) = dstRaw.Tables(0).Rows(i).Item(m_obj.ColPNIndex).ToString
                row.Item(1) = FlgSerialiseValue
                row.Item(2) = False
                ' Result is indexed by the row's position in DtsRawFiltre, so Result must hold an
                ' entry for each filtered raw row, in the same order.
                m_obj.Result(i).FlgValidSerialise = True
                ' Only the exact text "0" or "1" is accepted. With flag texts "0", "1" and "Y",
                ' the third row gets Unvalid = True, and its Result entry gets FlgValidSerialise =
                ' False with FlgSerialise left as it was.
                If FlgSerialiseValue = "0" Then
                    m_obj.Result(i).FlgSerialise = False
                Else
                    If FlgSerialiseValue = "1" Then
                        m_obj.Result(i).FlgSerialise = True
                    Else
                        row.Item(2) = True
                        m_obj.Result(i).FlgValidSerialise = False
                    End If
                End If
                row.Item(3) = m_obj.Result(i).PNISValid
                dst.Tables(0).Rows.Add(row)
            Next
            bind.DataSource = dst
            bind.DataMember = dst.Tables(0).TableName
            grid.DataSource = bind
            grid.Columns("Serialized").Width = 60
            grid.Columns("Unvalid").Width = 60
            grid.Columns("PNISVALID").Visible = False
            ' Rows whose PN is invalid stay in the table but are hidden, and the labels below
            ' count only visible rows.
            bind.Filter = "PNISVALID = 1 "
            lbl_lignes.Text = dst.Tables(0).Select("PNISVALID = 1").Length.ToString + " lines :"
            lbl_valid.Text = dst.Tables(0).Select("PNISVALID = 1 and Unvalid = 0").Length.ToString + " valid serialized information"
            lbl_unvalid.Text = dst.Tables(0).Select("PNISVALID = 1 and Unvalid = 1").Length.ToString + " unvalid serialized information"
            ' This count also includes rows with an invalid PN, so such a row with a bad flag
            ' still stops the automatic move on.
            If dst.Tables(0).Select("Unvalid = 1").Length = 0 Then
                Process.WizForm.goNext()
            End If
        End If
        Module1.FinAttente(False)
    End Sub
    Public Overrides Sub EnterFromBack()
        MyBase.EnterFromBack()
        ' Coming back from a later step, this page asks the process to move back one more step
        ' instead of staying here.
        m_process.MovePrevious(1)
    End Sub
    Private Sub usr_PNImport_serialise_confirmation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Public Overrides Function AllowNext() As Boolean
        Dim isOK As Boolean = True
        ' Invalid flags never block moving on; they are carried only in each Result entry's
        ' FlgValidSerialise.
        Return isOK
    End Function
    Public Overrides ReadOnly Property LeftName() As String
        Get
            Return "Confirm serialized"
        End Get
    End Property

    Private Sub chk_notFound_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_notFound.CheckedChanged
        If Me.chk_notFound.Checked Then
            ' Both states keep the PNISVALID filter, so rows with an invalid PN stay hidden.
            bind.Filter = "Unvalid = 1 and PNISVALID = 1"
        Else
            bind.Filter = "PNISVALID = 1 "
        End If
    End Sub
End Class
