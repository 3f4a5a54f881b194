' Lets callers build the base data adapter from an id alone, always with spm_dba, the getInstance
' grid descriptor and Spread filtering.
Imports System.Data.SqlClient

Public Class CDataSetAdapterSPM
    Inherits PeldeRex.CDataSetAdapter


    Public Sub New(ByVal idspread As Integer)
        MyBase.New(idspread, spm_dba, PeldeRex.CAllGridDescriptor.getInstance, PeldeRex.CDataSetAdapter.ETypeFiltrage.Spread)
    End Sub

End Class
