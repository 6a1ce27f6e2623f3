' Keeps a most-recent-first list of file paths in an XML file through XmlSerializer, reading and
' rewriting the whole file on each change. AddFileToList loads the stored list, puts the new path
' at the front, carries over older entries that still exist, and saves the result. GetLastFiles
' reads the list again and returns FileInfo objects only for paths still on disk.
Imports System.Xml.Serialization
Imports System.IO

Public Class LastFiles
    Property Files As New List(Of Datei)
    Property MaxFiles As Integer = 5

    Public Class Datei
        Property Datum As Date
        Property Anzahl As Integer
        Property Fileinfo As String
    End Class

    Public Sub SerializeToXML(LFs As LastFiles, XmlPath As String) 'Funktion zum Serialisieren

        Dim CoXmlSerializer As XmlSerializer = New XmlSerializer(LFs.GetType())

        Using Streams As StreamWriter = New StreamWriter(XmlPath)
            CoXmlSerializer.Serialize(Streams, LFs)
        End Using

        CoXmlSerializer = Nothing

    End Sub

    Public Function DeserializeFromXML(XmlPath As String) As LastFiles

        Dim L As New LastFiles

        ' Without the XML file, the freshly created object is returned, so callers see an empty
        ' list.
        If File.Exists(XmlPath) = True Then

            Dim CoXmlSerializer As XmlSerializer = New XmlSerializer(L.GetType())

            Using streams As StreamReader = New StreamReader(XmlPath)
                L = CType(CoXmlSerializer.Deserialize(streams), LastFiles)
            End Using

            CoXmlSerializer = Nothing

        End If

        Return L
    End Function
    Public Sub ClearLastFiles(XmlPath As String)
        If File.Exists(XmlPath) = True Then
            Try
                ' Any delete error is swallowed, so the old list stays in place.
                File.Delete(XmlPath)
            Catch ex As Exception

            End Try
        End If
    End Sub

    Public Sub AddFileToList(FilePath As String, XmlPath As String)
        Dim O As LastFiles = DeserializeFromXML(XmlPath)

        Dim N As New LastFiles
        N.Files.Add(New Datei With {.Anzahl = 1, .Datum = Now, .Fileinfo = FilePath})

        'Maximal 5 Dateien werden gespeichert
        For Each F As LastFiles.Datei In O.Files
            ' Older entries for the same path, or for files gone from disk, are dropped, and each
            ' one adds 1 to the new entry's Anzahl; e.g. an old list holding this path once gives
            ' Anzahl 2.
            If F.Fileinfo = FilePath Or File.Exists(F.Fileinfo) = False Then
                N.Files(0).Anzahl += 1
            Else
                N.Files.Add(F)
            End If
            ' The check comes after the add, so the saved list holds at most MaxFiles entries, the
            ' new one included.
            If N.Files.Count = MaxFiles Then Exit For
        Next
        SerializeToXML(N, XmlPath)

    End Sub

    Public Function GetLastFiles(XmlPath As String) As List(Of FileInfo)
        Dim L As New List(Of FileInfo)

        Dim O As LastFiles = DeserializeFromXML(XmlPath)

        Dim z As Integer = 0
        For Each F As LastFiles.Datei In O.Files
            ' Paths that vanished since saving are skipped and don't count toward the limit.
            If File.Exists(New FileInfo(F.Fileinfo).ToString) Then
                z += 1
                If z < _LastFiles.MaxFiles + 1 Then
                    L.Add(New FileInfo(F.Fileinfo))
                End If
            End If
        Next

        Return L
    End Function

End Class
