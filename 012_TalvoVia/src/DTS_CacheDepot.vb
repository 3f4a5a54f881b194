Partial Class DTS_CacheDepot

    Partial Class TBL_CacheDepotDataTable


    End Class

End Class
