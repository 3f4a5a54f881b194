Imports System.Runtime.Serialization.Formatters.Binary
Imports DRADEREX_DBTools
Imports TalvoVia


Namespace CacheTools.Tiers
    ''' <summary>
    ''' Caches a tiers list in a binary file so it can be reused instead of refetched. getListeTiers
    ''' opens the file exclusively, reads its stored date and asks the base class for fresh data. It
    ''' rewrites the file when data comes back, and otherwise reloads the file's dataset when its
    ''' date is newer than the one in memory. A missing file is created and filled from the base
    ''' class. A locked file is waited on with shared read attempts, and unreadable content leads to
    ''' refetching and rewriting the file.
    ''' </summary>
    Public Class CCacheTiersLan
        Inherits CCacheTiers
        Dim m_FileName As String
        Dim m_stream As System.IO.FileStream = Nothing
        Private Const m_interval As Integer = 3000
        Private Const m_nbTentatives As Integer = 40
        Public Sub New(ByVal typeDeReload As typeReload, ByVal type As RSCache.typeCacheTiers)
            MyBase.new(typeDeReload, type)
            ' The file sits in the folder named by the Report value under the application's
            ' LocalMachine registry key, one file per cache type, named Cache_ plus the type plus
            ' _v3.bin.
            m_FileName = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software").OpenSubKey(System.Windows.Forms.Application.CompanyName).OpenSubKey(System.Windows.Forms.Application.ProductName).GetValue("Report") + "\Cache_" + m_typeDeCache.ToString + "_v3.bin"
        End Sub

        'On attend que le fichier soit ouvert par un autre utilisateur
        'Une fois que c'est le cas alors on load 
        Private Function wait()
            Dim i As Integer
            ' Makes up to 40 attempts three seconds apart, about two minutes; the first successful
            ' shared-read open reads the file and ends the wait. If all attempts fail, the data is
            ' taken straight from the base class.
            For i = 0 To 39
                Try
                    m_stream = System.IO.File.Open(m_FileName, System.IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read)
                    readLanCacheAfterWaiting()
                Catch ex As Exception
                    'Pour toutes les erreurs possibles on attend m_interval millisecondes avant de retenter une ouverture protégé en écriture
                    System.Threading.Thread.Sleep(m_interval)
                    Continue For
                End Try
                Exit Function
            Next
            If Not readWanDate(m_data) Then
                Exit Function
            End If
            closeFile()
        End Function

        'Cette méthode permet de lire la date stockée dans le fichier pour checker si le cache est a jour ou pas
        Private Function readLanCacheAfterWaiting()
            Dim dateLan As Date
            Dim flagUpdateLanCache As Boolean
            If Not readLanDate(dateLan, False) Then
                Exit Function
            End If

            ' The file's dataset is loaded only when no date is held yet or the file's date is
            ' newer, and the held date then follows the file.
            flagUpdateLanCache = CalculflagReadLan(dateLan)
            m_dateCache = dateLan
            If flagUpdateLanCache Then
                m_data = readLanDataset()
            End If
            closeFile()
        End Function

        Private Function CalculflagReadLan(ByVal datelan As Date) As Boolean
            ' Nothing for a Date is its default value, so a date never set counts as out of date.
            Return m_dateCache = Nothing OrElse datelan > m_dateCache
        End Function

        Private Function listeCourante() As CDatasetBinarySerializer
            If m_data Is Nothing Then
                Return Nothing
            End If
            ' Each call wraps the in-memory dataset in a new serializer; the result is Nothing
            ' when no data was ever loaded.
            Return New CDatasetBinarySerializer(m_data)
        End Function



        Public Overrides Function getListeTiers() As CDatasetBinarySerializer

            If System.IO.File.Exists(m_FileName) Then
                ' If the exclusive open fails, whatever is already in memory is returned.
                If Not openFile(False) Then
                    Return listeCourante()
                End If
                Dim datelan As Date
                If Not readLanDate(datelan, True) Then
                    Return listeCourante()
                End If

                Dim flagUpdateLanCache As Boolean = m_dateCache = Nothing OrElse datelan > m_dateCache
                m_dateCache = datelan

                Dim datasetWanDate As DataSet
                ' The base class is asked for fresh data each time; when it answers, that data
                ' overwrites the file under the file's date, otherwise the file's copy is used if
                ' newer.
                readWanDate(datasetWanDate)

                If datasetWanDate Is Nothing Then
                    If flagUpdateLanCache Then
                        m_data = readLanDataset()
                    End If
                Else
                    updateLanCache(datasetWanDate)
                End If
                closeFile()

            Else
                ' No file yet: it is created exclusively, so if another process creates it first
                ' the resulting IOException leads to wait.
                If Not openFile(True) Then
                    Return listeCourante()
                End If
                If Not readWanDate(m_data) Then
                    Exit Function
                End If
                updateLanCache()
                closeFile()
            End If
            Return listeCourante()
        End Function

        'on tente de lire le cache sur la base
        Private Function readWanDate(ByRef dataset As DataSet) As Boolean
            Dim myConnector As CDatasetBinarySerializer
            Try
                If dataset Is Nothing Then
                    dataset = New DataSet
                End If

                ' The base list is read into the dataset passed in, which is replaced with Nothing
                ' on any failure.
                myConnector = MyBase.getListeTiers
                If myConnector Is Nothing Then
                    dataset = Nothing
                    closeFile()
                    Return False
                End If
                myConnector.ReadSchemaIntoDataSet(dataset)
                myConnector.ReadDataIntoDataSet(dataset)
                Return True
            Catch ex As Exception
                dataset = Nothing
                closeFile()
                Return False
            End Try

        End Function

        'Updates the cached datas and sets it in the file
        Private Sub updateLanCache(ByVal CacheDataset As DataSet)
            m_data = CacheDataset
            updateLanCache()
        End Sub

        'Updates the cached datas and sets it in the file
        Private Sub updateLanCache()

            Dim binaryFormatter As New BinaryFormatter
            Try
                ' File layout: the cache date first, then the serialized dataset, written from the
                ' start of the stream. If writing fails the file is deleted so no partial cache
                ' remains.
                m_stream.Seek(0, System.IO.SeekOrigin.Begin)
                binaryFormatter.Serialize(m_stream, m_dateCache)
                binaryFormatter.Serialize(m_stream, New CDatasetBinarySerializer(m_data))
            Catch ex As Exception
                closeFile()
                System.IO.File.Delete(m_FileName)
            End Try
        End Sub

        'On essaye de lire la date stockée en Lan
        Private Function readLanDate(ByRef LANdate As Date, Optional ByVal flagUpdateLanCache As Boolean = False) As Boolean

            Try
                Dim binaryFormatter As New BinaryFormatter
                binaryFormatter.Binder = New CacheFileBinder
                ' The date is the first object in the file. If it cannot be read, the data is
                ' refetched from the base class and, when flagUpdateLanCache is True, the file is
                ' recreated with it.
                LANdate = binaryFormatter.Deserialize(m_stream)
                Return True
            Catch ex As Exception
                m_dateCache = Nothing
                If Not readWanDate(m_data) Then
                    Exit Function
                End If
                closeFile()
                If flagUpdateLanCache Then
                    m_stream = System.IO.File.Open(m_FileName, System.IO.FileMode.Create, IO.FileAccess.Write, IO.FileShare.None)
                    updateLanCache()
                    closeFile()
                End If
                Return False
            End Try

        End Function

        'Reads the dataset in the file
        Private Function readLanDataset() As DataSet
            Try
                Dim myDataset As New DataSet
                m_stream.Seek(0, System.IO.SeekOrigin.Begin)
                Dim myConnector As CDatasetBinarySerializer
                Dim binaryFormatter As New BinaryFormatter
                binaryFormatter.Binder = New CacheFileBinder
                ' The leading date is read and discarded to reach the dataset serializer.
                binaryFormatter.Deserialize(m_stream)
                myConnector = binaryFormatter.Deserialize(m_stream)
                myConnector.ReadSchemaIntoDataSet(myDataset)
                myConnector.ReadDataIntoDataSet(myDataset)
                Return myDataset
            Catch ex As Exception
                m_dateCache = Nothing
                If Not readWanDate(m_data) Then
                    Exit Function
                End If
                updateLanCache()
                FileClose()
                Return m_data
            End Try
        End Function

        Private Function openFile(ByVal flagcreate As Boolean) As Boolean
            Try
                If flagcreate Then
                    ' Creation needs write access only; an existing file is opened read-write and
                    ' unshared, so no other process reads it while it may be rewritten.
                    m_stream = System.IO.File.Open(m_FileName, IO.FileMode.CreateNew, IO.FileAccess.Write, IO.FileShare.None)
                Else
                    m_stream = System.IO.File.Open(m_FileName, System.IO.FileMode.Open, IO.FileAccess.ReadWrite, IO.FileShare.None)
                End If
                Return True
            Catch ex As IO.IOException
                ' A locked or already existing file is waited on; other errors fall back to the
                ' base class data.
                wait()
                Return False
            Catch ex As Exception
                If Not readWanDate(m_data) Then
                    Exit Function
                End If
                closeFile()
                Return False
            End Try
        End Function

        Private Sub closeFile()
            If m_stream IsNot Nothing Then
                m_stream.Close()
            End If
        End Sub

        'The file holds only its date and a CDatasetBinarySerializer; any other type read from it
        'is refused before it is built, and the file is then taken as corrupt
        Private Class CacheFileBinder
            Inherits System.Runtime.Serialization.SerializationBinder
            ''' <summary>
            ''' Both accepted types are matched on full type name alone; the assembly name is not
            ''' checked.
            ''' </summary>
            Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
                If typeName = GetType(Date).FullName Then Return GetType(Date)
                If typeName = GetType(CDatasetBinarySerializer).FullName Then Return GetType(CDatasetBinarySerializer)
                Throw New System.Runtime.Serialization.SerializationException(typeName)
            End Function
        End Class

    End Class
End Namespace
