Partial Class DTS_SearchVendorFromPN
    Partial Class GET_SEARCH_VENDOR_FROM_PNDataTable

    End Class

End Class
