' Checks the chosen unit of measure against each imported part and shows the result. On entry it
' asks rs_pn.isUOMValid for one flag per Result entry, passing the constant unit's id, or -1 in
' column mode, and stores each flag as ISUOMFound. If no found part has an invalid unit it calls
' goNext, and the grid below is still built either way. A check box narrows the grid to found
' parts with invalid units. Entering from a later step moves one step further back.
Imports System.Collections.Generic
Imports System.Windows.Forms
Imports AMS_DBTools
Imports PeldeRex
Imports AMS_Wizard
Imports TalvoVia
Imports SPM_Core

Public Class usr_SIUOMConfirmation
    Inherits USR_Wizard
    Private m_result As List(Of CImportPN)
    Private m_pns As ArrayList = New ArrayList

    Public Sub New()
        MyBase.new()
        Me.InitializeComponent()
    End Sub

    Public Overrides Sub EnterFromNext()

        Dim obj As CWiz_StockImportObject = Me.Process.DataObject
        ' DebutAttente is paired with FinAttente at the end of this method.
        Module1.DebutAttente()

        m_pns.Clear()
        Dim dts_fichier As DataSet = obj.DtsRawFiltre
        For i As Integer = 0 To dts_fichier.Tables(0).Rows.Count - 1
            m_pns.Add(dts_fichier.Tables(0).Rows(i)(obj.ColIndex))
        Next
        ' -1 in column mode; with colUOM -1 the constant unit's id is checked for every part.
        Dim idUOM As Integer = -1
        If obj.colUOM = -1 Then
            idUOM = obj.ConstIDUOM
        End If
        Dim ISUOMFound As List(Of Boolean)
        ISUOMFound = rs_pn.isUOMValid(obj.Result, idUOM)

        Dim UOMNotFoundExist As Boolean = False
        ' Flags are copied onto Result by position, so isUOMValid must return one per Result item.
        ' The search for a found part with an invalid unit stops once one is seen, but the copying
        ' goes on.
        For i As Integer = 0 To obj.Result.Count - 1
            obj.Result(i).ISUOMFound = ISUOMFound(i)
            If Not UOMNotFoundExist Then
                If Not obj.Result(i).ISUOMFound Then
                    If obj.Result(i).PNISFound Then
                        UOMNotFoundExist = True
                    End If
                End If
            End If
        Next
        If Not UOMNotFoundExist Then
            Process.WizForm.goNext()
        End If

        Dim tmp As New DataSet
        Dim dt As New DataTable
        dt.Columns.Add("PN")
        dt.Columns.Add("UOM")
        dt.Columns.Add("Found", GetType(System.Boolean))
        dt.Columns.Add("PNISFOUND", GetType(System.Boolean))

        tmp.Tables.Add(dt)

        m_result = obj.Result

        For i As Integer = 0 To m_result.Count - 1
            Dim dr As DataRow
            dr = tmp.Tables(0).NewRow

            dr.Item(0) = m_result(i).PN

            ' In constant mode every row shows the same ConstUOM label. In column mode each row
            ' shows the label stored by the previous step.
            If obj.colUOM = -1 Then
                dr.Item(1) = obj.ConstUOM
            Else
                dr.Item(1) = m_result(i).UOM
            End If

            dr.Item(2) = m_result(i).ISUOMFound
            dr.Item(3) = m_result(i).PNISFound
            tmp.Tables(0).Rows.Add(dr)
        Next

        bind.DataSource = tmp
        bind.DataMember = tmp.Tables(0).TableName
        grid.DataSource = bind
        ' Hides PNISFOUND, which only drives the filters.
        grid.Columns(3).Visible = False

        bind.Filter = "PNISFOUND = 1"
        grid.Columns.Item("Found").Width = 50
        grid.Columns.Item("UOM").Width = 50
        grid.Columns.Item("PN").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        Dim cnt As Integer
        cnt = 0
        ' Counts found parts, which are the rows the default filter shows. For example, with 10
        ' parts of which 8 are found and 2 of those have invalid units, the labels read "8 lines
        ' :" and "2 unvalid UOMs".
        For Each pn As CImportPN In obj.Result
            If pn.PNISFound Then
                cnt = cnt + 1
            End If
        Next
        lbl_lignes.Text = CStr(cnt) & " lines :"
        lbl_found.Text = tmp.Tables(0).Select("found = 0 and PNISFOUND = 1").Length.ToString() & " unvalid UOMs"
        Module1.FinAttente(False)


    End Sub
    Public Overrides Sub EnterFromBack()

        MyBase.EnterFromBack()

        ' Steps back once more, so going back from a later step skips this page.
        m_process.MovePrevious(1)

    End Sub

    Public Overrides Function AllowNext() As Boolean


        Return True

    End Function


    Private Sub chk_notFound_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_notFound.CheckedChanged
        If Me.chk_notFound.Checked Then
            ' Narrows the grid to found parts whose unit failed the check.
            Me.bind.Filter = "found = 0 and PNISFOUND = 1"
        Else
            ' Unchecking restores the default view of found parts only, not the full list.
            Me.bind.RemoveFilter()
            Me.bind.Filter = "PNISFOUND = 1"
        End If
    End Sub

    Public Overrides Sub onGoNext()

    End Sub

    Public Overrides ReadOnly Property LeftName() As String
        Get
            Return "Confirmation"
        End Get
    End Property


End Class
