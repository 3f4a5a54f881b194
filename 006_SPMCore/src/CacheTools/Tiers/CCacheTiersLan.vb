Imports System.Data.DataSet
Imports TalvoVia
Imports AMS_DBTools
Imports System.IO

Namespace CacheTools.Tiers
    ''' <summary>Cache Those of Commercants, People and Suppliers</summary>
    Public Class CCacheTiersLan
        Inherits CCacheTiers
        Private m_FileName As String = My.Computer.Registry.LocalMachine.OpenSubKey("Software").OpenSubKey(CompanyName).OpenSubKey(ProductName).GetValue("Report") + "\Cache_" + (Me.m_typeDeCache.ToString()) + "_v3.bin"

        Private m_stream As System.IO.FileStream = Nothing

        Private Const m_interval As Integer = 3000
        Private Const m_nbTentatives As Integer = 40

        Public Sub New(ByVal typeDeReload As typeReload, ByVal type As RSCache.typeCacheTiers)
            MyBase.new(typeDeReload, type)
        End Sub


        Private Function wait()
            Dim i As Integer = 0

            Do While i < m_nbTentatives
                Try
                    m_stream = System.IO.File.Open(m_FileName, FileMode.Open, FileAccess.Read, FileShare.Read)
                    readLanCacheAfterWaiting()
                    Exit Function
                Catch ex As Exception
                    System.Threading.Thread.Sleep(m_interval)
                End Try
                i += 1
            Loop

            If Not readWanDate(m_data) Then
            Else
                closeFile()
            End If
        End Function

        Private Function readLanCacheAfterWaiting()
            Dim datetemp As Date
            Dim flaglan As Boolean

            If Not readLanDate(datetemp) Then
            Else
                flaglan = CalculflagReadLan(datetemp)
                m_dateCache = datetemp
                If flaglan Then m_data = readLanDataset()
                closeFile()
            End If

        End Function

        Private Function CalculflagReadLan(ByVal datelan As Date) As Boolean
            Return (m_dateCache = Date.MinValue OrElse datelan > m_dateCache)
        End Function

        Public Overrides Function getListeTiers() As CDatasetBinarySerializer
            If IO.File.Exists(m_FileName) Then
                'LECTURE LOCALE

                If Not Me.openFile(False) Then
                    Return Nothing 'On peut pas accéder au fichier caché
                End If

                Dim flaglan As Boolean
                Dim datetemp As Date

                If Not readLanDate(datetemp, True) Then Return Nothing 'date invalide dans le flux

                flaglan = (Me.m_dateCache = Date.MinValue OrElse datetemp > Me.m_dateCache)
                Me.m_dateCache = datetemp
                Dim data As DataSet
                readWanDate(data)
                If data Is Nothing Then
                    'POST : pas eu cas à cause d'un exception, ni besoin de mise à jour
                    'Bref dans le cas où le fichier est à 0 kb, se produit régulierement si l'ecriture de la lancache est interrompu
                    If flaglan Then Me.m_data = readLanDataset()
                Else
                    'POST mise à jour nécéssaire car exception
                    'Dataset né de l'exception
                    Me.updateLanCache(data)
                End If
                Me.closeFile()
            Else
                'LECTURE WAN
                If Not openFile(True) Then
                    Return Nothing
                End If
                If Not readWanDate(Me.m_data) Then
                Else
                    Me.updateLanCache()
                    Me.closeFile()
                End If
            End If
            If Me.m_data Is Nothing Then Return Nothing
            Return New CDatasetBinarySerializer(Me.m_data)
        End Function

        Private Function readWanDate(ByRef dataset As DataSet) As Boolean
            'Read de la wan => m_dataset
            Try
                'lecturewan
                If dataset Is Nothing Then
                    dataset = New DataSet
                End If

                Dim cds As CDatasetBinarySerializer = MyBase.getListeTiers
                'Ici le stream est le serveur

                If cds Is Nothing Then
                    dataset = Nothing
                    'Rien lu depuis le serveur recup le lan 
                    'Fermer le fichier dans lequel on vient de se placer
                    Me.closeFile()
                    'Pas de lecteur du rs donc pas de maj du rs et du cache.
                    'ni d'update du cache lan et pas de lecture du cache lan
                    Return False
                Else
                    cds.ReadSchemaIntoDataSet(dataset)
                    cds.ReadDataIntoDataSet(dataset)
                End If
                Return True

            Catch ex As Exception
                dataset = Nothing
                Me.closeFile() 'apres la lecture wan, si on catch alors une erreue iolancé, pas de pb de redef autre que non créer.
                Return False
            End Try

        End Function

        Private Sub updateLanCache(ByVal CacheDataset As DataSet)

            Me.m_data = CacheDataset

            Me.updateLanCache()

        End Sub

        Private Sub updateLanCache()
            Dim binaryF As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
            Try
                Me.m_stream.Seek(0, SeekOrigin.Begin)
                binaryF.Serialize(Me.m_stream, Me.m_dateCache)
                binaryF.Serialize(Me.m_stream, New CDatasetBinarySerializer(Me.m_data))

            Catch ex As Exception
                'En cas d'exception ( normalement deja catché) fermer le tout
                'tenter suppression du fichier ecriture non possible
                closeFile()
                File.Delete(m_FileName)
            End Try

        End Sub

        Private Function readLanDate(ByRef LANdate As Date, Optional ByVal flagUpdateLanCache As Boolean = False) As Boolean
            Try
                Dim ser As System.Runtime.Serialization.Formatters.Binary.BinaryFormatter = New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
                ser.Binder = New CacheFileBinder
                LANdate = CDate(ser.Deserialize(m_stream))
                Return True
            Catch ex As Exception
                m_dateCache = Nothing
                'Verif que le cache wan existe:
                Dim wanData As DataSet = Nothing
                If Not readWanDate(wanData) Then
                Else
                    Me.m_data = wanData
                    Me.closeFile()
                    If flagUpdateLanCache Then
                        m_stream = System.IO.File.Open(m_FileName, FileMode.Create, FileAccess.Write, FileShare.None)
                        Me.updateLanCache()
                        Me.closeFile()
                    End If
                End If
                Return False
            End Try
        End Function

        Private Function readLanDataset() As DataSet
            Try
                Dim ds As New DataSet
                Dim cds As CDatasetBinarySerializer

                'Ouverture sur la bonne position
                If Me.m_stream Is Nothing OrElse Not Me.m_stream.CanRead Then
                    Me.openFile(False) 'si on lit, il doit deja y avoir eu une ecriture ou lecture, donc marche. 
                Else
                    Me.m_stream.Seek(0, SeekOrigin.Begin)
                End If

                Dim ser As System.Runtime.Serialization.Formatters.Binary.BinaryFormatter = New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
                ser.Binder = New CacheFileBinder
                '1er desrialize date: 
                ser.Deserialize(Me.m_stream)
                'Second deserialize lecture du dataset
                cds = DirectCast(ser.Deserialize(Me.m_stream), CDatasetBinarySerializer)

                'Remplissage du dataset vide
                cds.ReadSchemaIntoDataSet(ds)
                cds.ReadDataIntoDataSet(ds)

                Return ds
            Catch ex As Exception
                'Fichier corrompu
                m_dateCache = Nothing

                Dim wanData As DataSet = Nothing
                If Not readWanDate(wanData) Then
                    'Si read wandate ko, pas de bol, on peut rien faire pour le cache, on suppose qu'on a cache à jour, pas supprimable
                    'Sinon lecture wan ok m_data defini et on lance une mise à jour
                Else
                    'Ecriture du cache lan
                    Me.updateLanCache(wanData)
                    'Fermeture du fichier apres ecriture
                    Me.closeFile()
                End If
                Return Me.m_data
            End Try
        End Function

        Private Function openFile(ByVal flagcreate As Boolean) As Boolean
            Try
                If flagcreate Then
                    'Creation : On essaye de créer le fichier, des lors, seul celui qui l'a créé peut en écrire et le lire
                    'CreateNew: Throw exexception delicate
                    m_stream = System.IO.File.Open(m_FileName, FileMode.CreateNew, FileAccess.Write, FileShare.None)
                Else
                    'On a déjà lu la date depuis le cache, il existe en lecture 
                    m_stream = System.IO.File.Open(m_FileName, FileMode.Open, FileAccess.ReadWrite, FileShare.None)
                End If
                Return True

            Catch ex As IO.IOException
                wait()
                Return False
                'on suppose que l'exception s'est produite pendant la lecture lan
                'et on suppose donc que la creation d'une nouvelle lancache a été fortuitement été mise en place pendant cet interval
                'finir de lire et updater eventuellement la lancache
                'Ceci est une approximation. En particulier, rien n'empeche un autre thread /process de remplacer le contenu de la lancache
                'venant juste d'être instanciée.
                'ensuyite exit prolonger la lecture lan cache normalement / ou boucle

                'Normalement les data ont été rempli par l'autre processus/thread
                'Ensuite module lecture du fichier : read wanate; read lan date elle est updaté?;  ecriture ou lecture; close file

            Catch ex As Exception
                'lecturewan
                If Not readWanDate(Me.m_data) Then
                    'serveur Ko : on suppose que soit on peut ecrire, soit on peut lire, mais pas les deux en meme temps.
                    'En particulier si la lan cache est deja ok on utilise le serveur seulement si le cache est out of date, auquel cas rien
                    'a savoir que ce type peut marcher puisque lecture cache lan ok également.

                    Return False
                Else
                    Me.closeFile()
                    Return False
                End If
            End Try

        End Function

        Private Sub closeFile()
            If m_stream IsNot Nothing Then m_stream.Close()
        End Sub

        ''' <summary>
        ''' The cache file holds only its date and a CDatasetBinarySerializer; any other type read
        ''' from it is refused before it is built, and the file is then taken as corrupt.
        ''' </summary>
        Private Class CacheFileBinder
            Inherits System.Runtime.Serialization.SerializationBinder
            Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
                If typeName = GetType(Date).FullName Then Return GetType(Date)
                If typeName = GetType(CDatasetBinarySerializer).FullName Then Return GetType(CDatasetBinarySerializer)
                Throw New System.Runtime.Serialization.SerializationException(typeName)
            End Function
        End Class

    End Class
End Namespace
