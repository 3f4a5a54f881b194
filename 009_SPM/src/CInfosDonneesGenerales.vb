' Holds three DataSets, Sites, Conditions and Devises, filled once by the constructor through
' loadInfos, which calls loadSites, loadConditions and loadDevises in that order; callers then
' read the public fields, and nothing in the class reloads them.
Imports VB = Microsoft.VisualBasic
Imports System.Data
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread
Imports VelveVik.Connect
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports SPM_Core.SPMInfos

Public Class CInfosDonneesGenerales
    Public Devises As DataSet
    Public Sites As DataSet
    
    Public Conditions As DataSet

    Public Sub New()

        loadInfos()

    End Sub

    Private Sub loadInfos()

        Sites = loadSites()
        Conditions = loadConditions()
        Devises = loadDevises()

    End Sub

    Private Function loadDevises() As DataSet
       
    End Function


    Private Function loadConditions() As DataSet
       
    End Function

    Private Function loadSites() As DataSet
       
    End Function

  
End Class
