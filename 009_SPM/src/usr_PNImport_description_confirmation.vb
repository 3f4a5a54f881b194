' Checks the description of each filtered sheet row against the database, records the per-row
' outcome on the shared import object and shows a summary grid. Descriptions are gathered in row
' order and passed to rs_PN.IsPnAndDescValid. The returned list is read index by index alongside
' the filtered rows and obj.Result, so all three must line up. A description is flagged for update
' only when its PN was found and the database does not already hold that description for it.
' Unknown descriptions go once each into obj.ListDescriptionInconnu. The grid and counts show only
' rows whose PN is valid.
Option Explicit On
Imports SPM_Core.Module1
Imports System.Windows.Forms
Imports SPM_Core
Public Class usr_PNImport_description_confirmation
    ''' <summary>
    ''' One result per description, in the same order as the rows of DtsRawFiltre.
    ''' </summary>
    Private m_result As List(Of TalvoVia.CImportPN)
    Private obj As CWiz_importObject_PNImport

    ''' <summary>
    ''' Holds the description cells sent to the check; it is cleared on each entry so that
    ''' re-entering does not accumulate values.
    ''' </summary>
    Private m_pns As New ArrayList

    Public Overrides Sub EnterFromNext()
        DebutAttente()
        m_pns.Clear()
        obj = CType(m_process.DataObject, CWiz_importObject_PNImport)


        Dim ds As DataSet = obj.DtsRawFiltre

        Dim i As Integer

        For i = 0 To ds.Tables(0).Rows.Count - 1
            ' Reads the column chosen on the description step.
            m_pns.Add(ds.Tables(0).Rows(i)(obj.ColDESCIndex))
        Next


        ' Setting Checked raises CHK_UpdateDescription_CheckedChanged only when the value changes,
        ' which writes the same value back to obj.
        CHK_UpdateDescription.Checked = obj.UpdateDESC
        m_result = rs_PN.IsPnAndDescValid(m_pns)



        Dim dsRes As New DataSet
        Dim dtRes As New DataTable
        dtRes.Columns.Add("PN")
        dtRes.Columns.Add("Description")
        dtRes.Columns.Add("Found", GetType(Boolean))
        dtRes.Columns.Add("MAJ", GetType(Boolean))
        dtRes.Columns.Add("PNISVALID", GetType(Boolean))
        dsRes.Tables.Add(dtRes)
        Dim notfoundList As New List(Of String)
        ' The loop runs over m_result, but it also indexes ds rows and obj.Result by i, so both
        ' need at least as many entries.
        For i = 0 To m_result.Count - 1
            Dim dr As DataRow = dsRes.Tables(0).NewRow
            dr(0) = ds.Tables(0).Rows(i)(obj.ColPNIndex)
            dr(1) = m_result(i).DESC
            dr(2) = m_result(i).DESCISFound
            obj.Result(i).DESCISFound = m_result(i).DESCISFound
            obj.Result(i).idDESC = m_result(i).idDESC
            ' Stores the sheet's own text rather than the description returned by the check.
            obj.Result(i).DESC = Convert.ToString(ds.Tables(0).Rows(i)(obj.ColDESCIndex))
            ' PN not found gives False; PN found with the same description gives False; PN found
            ' with a different description gives True.
            If Not obj.Result(i).PNISFound OrElse rs_PN.ThisDescriptionForPN(obj.Result(i).PN, obj.Result(i).DESC) Then
                obj.Result(i).DESCtoUpdate = False
            Else
                obj.Result(i).DESCtoUpdate = True
            End If
            dr(3) = obj.Result(i).DESCtoUpdate
            dr(4) = obj.Result(i).PNISValid

            If Not m_result(i).DESCISFound Then
                If Not notfoundList Is Nothing Then
                    Dim found As Boolean = False
                    Dim z As Integer
                    ' Linear search keeps each unknown description once: three rows with the same
                    ' unknown text add one entry.
                    For z = 0 To notfoundList.Count - 1
                        If notfoundList(z) = m_result(i).DESC Then
                            found = True
                            Exit For
                        End If
                    Next
                    If Not found Then
                        notfoundList.Add(m_result(i).DESC)
                    End If
                Else
                    notfoundList.Add(m_result(i).DESC)
                End If
            End If
            dsRes.Tables(0).Rows.Add(dr)
        Next
        obj.ListDescriptionInconnu = notfoundList
        bind.DataSource = dsRes
        bind.DataMember = dsRes.Tables(0).TableName
        ' Rows with an invalid PN stay in the table but are hidden from the grid.
        bind.Filter = "PNISVALID = 1 "
        grid.DataSource = bind

        grid.Columns("Found").Width = 50
        grid.Columns("Description").Width = 80
        grid.Columns("PNISVALID").Visible = False
        grid.Columns("MAJ").Visible = False
        ' The counts query the table directly, so they ignore the chk_notFound filter on the bound
        ' view.
        lbl_lignes.Text = dsRes.Tables(0).Select("PNISVALID = 1").Length.ToString & " lines :"
        lbl_notfound.Text = dsRes.Tables(0).Select("found = 0 and PNISVALID = 1").Length.ToString & " description(s) not existing in the SPM data base (will be created)"
        lbl_found.Text = dsRes.Tables(0).Select("found = 1 and PNISVALID = 1").Length.ToString & " Description(s) found"
        lbl_maj.Text = dsRes.Tables(0).Select("MAJ = 1 and PNISVALID = 1").Length.ToString & " description(s) not identical to the SPM data base"
        FinAttente(False)
    End Sub

    Public Overrides Function AllowNext() As Boolean
        ' Never blocks, whatever the counts show.
        Return True
    End Function

    Public Overrides Sub onGoNext()

    End Sub

    Public Overrides ReadOnly Property LeftName() As String
        Get
            Return "Confirm description"
        End Get

    End Property

    Private Sub chk_notFound_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_notFound.CheckedChanged
        ' Narrows the grid to unknown descriptions or returns it to all valid-PN rows.
        If chk_notFound.Checked Then
            bind.Filter = "Found = 0 and PNISVALID = 1"
        Else
            bind.Filter = "PNISVALID = 1 "
        End If
    End Sub

    Private Sub CHK_UpdateDescription_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHK_UpdateDescription.CheckedChanged
        ' The choice is kept on the shared object for the later steps.
        If CHK_UpdateDescription.Checked Then
            obj.UpdateDESC = True
        Else
            obj.UpdateDESC = False
        End If
    End Sub
End Class
