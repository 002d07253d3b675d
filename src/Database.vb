Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization

Module Database

#Region "Public Functions"

    ''' <summary>
    ''' Clearing first makes this a replace, not a merge.
    ''' </summary>
    Public Sub LoadMovieCollectionToList(ByRef movielist As Collections.ObjectModel.Collection(Of MovieInfo), ByVal strFile As String)
        movielist.Clear()
        AddXMLCollection(movielist, strFile)
    End Sub

	Public Sub AddXMLCollection(ByRef movielist As Collections.ObjectModel.Collection(Of MovieInfo), ByVal filename As String)

		Dim mySerializer As New XmlSerializer(GetType(MovieInfo))
        Dim mySerializer2 As New XmlSerializer(GetType(Collections.ObjectModel.Collection(Of MovieInfo)))
		Dim myData As MovieInfo

        Dim myCollection As New Collections.ObjectModel.Collection(Of MovieInfo)

        Dim readerSettings As New XmlReaderSettings()
        ' A DOCTYPE makes reading fail rather than being processed, and no external resources are
        ' fetched.
        readerSettings.DtdProcessing = DtdProcessing.Prohibit
        readerSettings.XmlResolver = Nothing

		Dim myFileStream As New System.IO.StreamReader(filename, False)

		' A file can hold one record or a list, so both shapes are tried in turn.
		Try
            ' Calls the Deserialize method and casts to the object type.
            myData = CType(mySerializer.Deserialize(XmlReader.Create(myFileStream, readerSettings)), MovieInfo)
            AddMovieToCollection(movielist, myData)
        Catch generatedExceptionName As Exception

        End Try

		myFileStream.Close()
        myFileStream = New System.IO.StreamReader(filename, False)

        ' The first read consumed the stream, so the file is reopened and tried again as a list of
        ' records. Any failure is ignored, so a file in neither shape adds nothing and raises no
        ' error.
        Try
            ' Calls the Deserialize method and casts to the object type.
            myCollection = CType(mySerializer2.Deserialize(XmlReader.Create(myFileStream, readerSettings)), Collections.ObjectModel.Collection(Of MovieInfo))
            For Each item As MovieInfo In myCollection
                AddMovieToCollection(movielist, item)
            Next item

        Catch generatedExceptionName As Exception

        End Try

        myFileStream.Close()
        myFileStream.Dispose()
        mySerializer = Nothing
        mySerializer2 = Nothing
        myCollection = Nothing

	End Sub



    Public Sub AddMovieToCollection(ByRef movielist As Collections.ObjectModel.Collection(Of MovieInfo), ByRef mov As MovieInfo)
        Dim i As Object
        Dim found As Boolean = False
        ' A match on ID leaves the list unchanged, so the first record with a given ID is kept and
        ' later duplicates are dropped.
        For i = 0 To movielist.Count - 1
            If movielist(i).ID = mov.ID Then
                found = True
                Exit For
            End If
        Next
        If found = False Then
            movielist.Add(mov)
        End If
    End Sub


#Region "Write Movie Collection"

    ''' <summary>
    ''' The serializer uses the record's runtime type, so a derived type is written as itself.
    ''' </summary>
    Public Sub WriteMovieInfo(ByRef stream As StreamWriter, ByRef dvdData As MovieInfo)
        ' Creates an instance of the XmlSerializer class;
        ' specifies the type of object to serialize.
        Dim mySerializer As New XmlSerializer(dvdData.GetType)
        ' Serializes the movie record.
        mySerializer.Serialize(stream, dvdData)
		mySerializer = Nothing

	End Sub

#End Region


#End Region



End Module
