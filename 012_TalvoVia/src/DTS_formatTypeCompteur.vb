Partial Class DTS_formatTypeCompteur
End Class
