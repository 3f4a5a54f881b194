' Manages a price-list import with two datasets: a base dataset of part numbers filled by setPN,
' and a preview dataset whose price rows are handled through the CBreak objects in Breaks. Each
' break is built from a column name and a minimum quantity and is given both datasets. The
' setDevise, setCond, setUOM, setDate and setDelais methods write the same value into every
' preview row that exists at the moment of the call. Rows with a negative TARIF are then listed by
' getInvalidPrices, matched back to a break by MINVALUE, and dropped by removeInvalidPrices. The
' vendor id and name are only kept on the manager, not written into rows.
Imports TalvoVia

Public Class CBreakManager

    ''' information dans les données echangées 
    Private m_cond As String
    Private m_uom As String
    Private m_devise As String
    Private m_dtsBase As New dts_priceList
    Private m_dtsPreview As New dts_priceList
    ''' <summary>
    ''' A BindingList, so controls bound to Breaks are notified when breaks are added, removed or
    ''' cleared.
    ''' </summary>
    Private m_breaks As New System.ComponentModel.BindingList(Of CBreak)
    Public ReadOnly Property IDVendor As Integer
        Get
            Return m_idVendor
        End Get
    End Property
    Private m_idVendor As Integer
    Public ReadOnly Property Vendor As String
        Get
            Return m_vendor
        End Get
    End Property
    Private m_vendor As String


    Public ReadOnly Property Breaks As System.ComponentModel.BindingList(Of CBreak)
        Get
            Return m_breaks
        End Get
    End Property


    ''' Passage en preview d'un nouveau break définit par une colonne (des quantités sur cette colonne) et un mininimum de tranche
    Public Sub NewBreak(ByVal columnName As String, ByVal minValue As Integer)
        ' The break receives the preview dataset first and the base dataset second, along with its
        ' column and minimum; adding it to Breaks notifies bound controls.
        Dim nBreak As New CBreak(m_dtsPreview, m_dtsBase, columnName, minValue)
        m_breaks.Add(nBreak)
    End Sub

    Public Sub removeBreak(ByVal break As CBreak)
        m_breaks.Remove(break)
        ' Delete runs even when the break was not in the list, since Remove on a missing item does
        ' nothing.
        break.Delete()
    End Sub

    Public Sub setDevise(ByVal id As Integer, libelle As String)
        For Each elem As dts_priceList.TBL_PriceRow In m_dtsPreview.TBL_Price.Rows
            elem.IDDevise = id
            elem.DEVISE = libelle
        Next
    End Sub

    Public Function setUOMs(uoms As Generic.List(Of ArrayList)) As Boolean
        ' pour chaque breack on vérifie la validité des informations sur les uoms
        ' les infos valides sont traitées et passées en preview .
        Dim result As Boolean = True
        ' Every break is processed even after one fails, so valid UOM data still reaches the
        ' preview; result is the AND of all answers, e.g. True, False, True gives False.
        For Each br As CBreak In Breaks
            Dim valid As Boolean = br.setUOMs(uoms)
            If result Then result = valid
        Next
        Return result
    End Function


    Public Sub setLeadtime(ByVal Leadtime As ArrayList)
        For Each br As CBreak In m_breaks
            br.setLeadtime(Leadtime)
        Next
    End Sub

    Public Sub setCond(ByVal id As Integer, libelle As String)
        For Each elem As dts_priceList.TBL_PriceRow In m_dtsPreview.TBL_Price.Rows
            elem.IDCOND = id
            elem.COND = libelle
        Next
    End Sub

    Public Sub setUOM(ByVal id As Integer, libelle As String)

        For Each elem As dts_priceList.TBL_PriceRow In m_dtsPreview.TBL_Price.Rows
            elem.IDUOM = id
            elem.UOM = libelle
        Next
    End Sub

    Public Sub setVendor(ByVal id As Integer, libelle As String)
        Me.m_idVendor = id
        m_vendor = libelle
    End Sub

    Public Sub setDate(ByVal datePrice As Date)

        For Each elem As dts_priceList.TBL_PriceRow In m_dtsPreview.TBL_Price.Rows
            elem.DATEPRICE = datePrice
        Next
    End Sub

    Public Sub setDelais(ByVal delais As Integer)
        For Each elem As dts_priceList.TBL_PriceRow In m_dtsPreview.TBL_Price.Rows
            elem.DELAIS = delais
        Next
    End Sub

    Public Sub setPN(ByVal pns As List(Of CPriceList_PN))
        ' Replaces any earlier part-number list rather than appending to it.
        m_dtsBase.TBL_Price.Rows.Clear()
        For Each elem As CPriceList_PN In pns
            Dim newRow As dts_priceList.TBL_PriceRow = m_dtsBase.TBL_Price.NewTBL_PriceRow
            newRow.PN = elem.PN
            newRow.ISFOUND = elem.ISFound
            newRow.IDREF = elem.IDREF
            m_dtsBase.TBL_Price.AddTBL_PriceRow(newRow)
        Next
    End Sub
    Public ReadOnly Property IsPN As Boolean
        Get
            ' True as soon as any part number is loaded, whether or not it was found.
            Return (m_dtsBase.TBL_Price.Rows.Count > 0)
        End Get
    End Property

    Public Sub setPrices(ByVal prices As ArrayList, ByVal selectedBreak As CBreak)

    End Sub
    Public ReadOnly Property DtsPreview As dts_priceList
        Get
            Return m_dtsPreview
        End Get
    End Property

    Public Function getInvalidPrices() As List(Of CInvalidPrice)
        Dim result As New List(Of CInvalidPrice)

        ' Only rows for found part numbers are checked; a negative TARIF marks a price that could
        ' not be read, and RAWVALUE keeps the cell text.
        For Each pln As dts_priceList.TBL_PriceRow In m_dtsPreview.TBL_Price.Select("isfound = 1")
            If pln.TARIF < 0 Then
                Dim inv As New CInvalidPrice
                inv.PN = pln.PN
                inv.Value = pln.RAWVALUE
                ' No early exit: if several breaks share the minimum, the last one names the
                ' column, and with no match Column stays Nothing.
                For Each break As CBreak In m_breaks
                    If break.MinValue = pln.MINVALUE Then
                        inv.Column = break.ColumnName
                    End If
                Next
                result.Add(inv)
            End If
        Next

        Return result
    End Function

    ''' <summary>
    ''' Vendor id and name survive this reset.
    ''' </summary>
    Public Sub ClearFromImport()
        Me.Breaks.Clear()
        m_dtsPreview.Clear()
        m_dtsBase.Clear()
    End Sub

    'Retourne le nombre de lignes valides dans le dts base, qui sont donc des references
    Public Function getPNCount() As Integer
        Return m_dtsBase.TBL_Price.Select("isfound = 1").Length
    End Function

    Public Function getTotalPrices() As Integer
        ' Same filter as getPNCount, but counted on the preview price rows instead of the base
        ' rows.
        Return m_dtsPreview.TBL_Price.Select("isfound = 1").Length
    End Function

    Public Sub removeInvalidPrices()
        ' Unlike getInvalidPrices, this filter also takes rows whose part number was not found;
        ' Select returns an array, so deleting while looping is allowed.
        Dim rows As dts_priceList.TBL_PriceRow() = m_dtsPreview.TBL_Price.Select("Tarif < 0")

        For Each elem As dts_priceList.TBL_PriceRow In rows
            elem.Delete()
        Next

        ' Commits the deletions so the rows leave the table instead of staying marked Deleted.
        m_dtsPreview.AcceptChanges()
    End Sub

    Public Sub removeDoublons()
        For Each elem As CBreak In Breaks
            elem.removeDoublons()
        Next
    End Sub
End Class
