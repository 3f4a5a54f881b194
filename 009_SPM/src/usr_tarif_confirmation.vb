''' <summary>
''' Price list wizards: the prices read, and those that are not a number of 0 or more (they are
''' left out of the import). Serves both price list wizards: the older one keeps its prices in the
''' break manager of CWiz_importObject, the newer one in CWiz_PriceListObject; both answer
''' getPNCount, getTotalPrices and getInvalidPrices.
''' </summary>
Public Class usr_tarif_confirmation
    Inherits AMS_Wizard.USR_Wizard

    Public Overrides ReadOnly Property LeftName() As String
        Get
            Return "Prices confirmation"
        End Get
    End Property

    Public Overrides Sub EnterFromNext()
        Dim prix As Object = Process.DataObject
        If TypeOf prix Is CWiz_importObject Then prix = CType(prix, CWiz_importObject).BreakManager

        Dim invalides As List(Of CInvalidPrice) = prix.getInvalidPrices()
        bind.DataSource = invalides
        grid.DataSource = bind
        lbl_pn.Text = CStr(prix.getPNCount()) & " part numbers found"
        lbl_prices.Text = CStr(prix.getTotalPrices()) & " prices read"
        lbl_invalid.Text = CStr(invalides.Count) & " invalid prices (not imported) :"
    End Sub
End Class
