' Callback types for TextBoxTiers: one supplies a site id, one receives the chosen tiers id.
Namespace CacheTools.Tiers
    Public Delegate Function getIdSite() As Integer
    Public Delegate Sub onTiersChange(ByVal idTiers As Integer)
End Namespace
