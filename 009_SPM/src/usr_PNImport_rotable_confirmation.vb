' Checks the per-row rotable values read from the column chosen on the previous page and records
' the outcome on each result entry. When no column was chosen (colRotable is 0), the page marks
' the import valid and advances at once. Otherwise it builds a summary table of PN, rotable value
' and validity, shows it filtered to rows whose PN is valid, and advances by itself only if no row
' has an invalid value. The checkbox switches the grid between all such rows and only the invalid
' ones.
Imports TalvoVia
Imports AMS_Wizard
Public Class usr_PNImport_rotable_confirmation
    Inherits USR_Wizard
    Private m_obj As CWiz_importObject_PNImport
    Private m_chargement As Boolean = False
    Private m_bind As New CBindingSourceNotSortable

    Public Sub New()

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

    End Sub

    Public Overrides Sub EnterFromNext()
        MyBase.EnterFromNext()
        m_obj = m_process.DataObject
        ' Paired with FinAttente at the end of the method, which both branches reach.
        DebutAttente()
        If m_obj.colRotable = 0 Then
            m_obj.FlgValidRotable = True
            Process.WizForm.goNext()
        Else


            Dim newDts As New DataSet 'DataSet=fichier
            Dim newTbl As New DataTable



            newTbl.Columns.Add("PN")
            newTbl.Columns.Add("Rotable")
            newTbl.Columns.Add("Unvalid", GetType(Boolean))
            newTbl.Columns.Add("PNISVALID", GetType(Boolean))

            newDts.Tables.Add(newTbl)

            Dim DtsRotable As DataSet = CType(Process.DataObject, CWiz_importObject_PNImport).DtsRawFiltre
            Dim flgcolonnerotableInvalid As Boolean
            Dim valeurRotable As String
            ' Row i of the filtered raw table is matched to m_obj.Result(i), so Result must hold
            ' at least as many entries as the table has rows, in the same order.
            For i As Integer = 0 To DtsRotable.Tables(0).Rows.Count - 1


                Dim lignerotable As DataRow = newDts.Tables(0).NewRow


                ' Values are compared as text: only "0" and "1" are accepted; "0" clears
                ' FlgRotable, "1" sets it, and anything else, such as "2", "yes" or an empty cell,
                ' marks the row Unvalid and clears FlgValidRotable.
                valeurRotable = DtsRotable.Tables(0).Rows(i).Item(m_obj.colRotable).ToString
                lignerotable.Item(0) = DtsRotable.Tables(0).Rows(i).Item(m_obj.ColPNIndex).ToString
                lignerotable.Item(1) = valeurRotable
                lignerotable.Item(2) = False
                ' Copied so the grid filter and the counts can leave out rows whose PN already
                ' failed validation.
                lignerotable.Item(3) = m_obj.Result(i).PNISValid
                m_obj.Result(i).FlgValidRotable = True
                If valeurRotable = "0" Then
                    m_obj.Result(i).FlgRotable = False
                ElseIf valeurRotable = "1" Then
                    m_obj.Result(i).FlgRotable = True
                Else 'on a un rotable invalide
                    lignerotable.Item(2) = True
                    m_obj.Result(i).FlgValidRotable = False
                End If
                newDts.Tables(0).Rows.Add(lignerotable)

            Next i


            bind.DataSource = newDts
            bind.DataMember = newDts.Tables(0).TableName
            grid.DataSource = bind
            grid.Columns("Rotable").Width = 60
            grid.Columns("Unvalid").Width = 60
            grid.Columns("PNISVALID").Visible = False
            bind.Filter = "PNISVALID = 1 " 'on elimine les pn invalide

            lbl_lignes.Text = newDts.Tables(0).Select("PNISVALID = 1").Length.ToString + " lines :"
            lbl_valid.Text = newDts.Tables(0).Select("Unvalid = 0 and PNISVALID = 1").Length.ToString + " valid rotable information"
            lbl_unvalid.Text = newDts.Tables(0).Select("Unvalid = 1 and PNISVALID = 1").Length.ToString + " invalid rotable information"

            ' This test ignores PNISVALID, so an invalid rotable value on a row hidden from the
            ' grid still keeps the page open.
            If newDts.Tables(0).Select("Unvalid = 1").Length = 0 Then
                Process.WizForm.goNext()
            End If
        End If
        FinAttente(False)


    End Sub

    Public Overrides Sub EnterFromBack()
        MyBase.EnterFromBack()

        ' Returning here from a later page does not rebuild the table; it asks the process to move
        ' one more step back.
        m_process.MovePrevious(1)
    End Sub

    Private Sub usr_PNImport_rotable_confirmation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Public Overrides Function AllowNext() As Boolean
        Dim retour As Boolean = True


        Return retour
    End Function

    Public Overrides ReadOnly Property LeftName() As String
        Get
            Return "Confirm rotable"
        End Get
    End Property

    Private Sub chk_notFound_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_notFound.CheckedChanged

        ' Checked shows only rows with an invalid rotable value; unchecked shows every row with a
        ' valid PN.
        If chk_notFound.Checked Then
            ' Both states keep the PNISVALID filter, so rows with an invalid PN stay hidden.
            bind.Filter = "Unvalid = 1 and PNISVALID = 1"
        Else
            bind.Filter = "PNISVALID = 1 "
        End If
    End Sub
End Class
