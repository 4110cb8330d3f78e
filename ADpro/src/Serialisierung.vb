' Writes an object to an XML file and reads one back with XmlSerializer, turning every failure
' into a result instead of an exception: saving returns False and loading returns Nothing.
Imports System.Xml.Serialization

Friend Class Serialisierung

    Public Sub New()
    End Sub

    Friend Shared Function xml_serialize(ByVal objekt As Object, ByVal datei As String) As Boolean
        Dim b As Boolean = True
        Try

            'objekt serialisieren und in datei speichern
            Dim xmlSerializer As New XmlSerializer(objekt.GetType)
            ' StreamWriter overwrites an existing file, and Using closes it even when serializing
            ' throws.
            Using writer As New System.IO.StreamWriter(datei)
                xmlSerializer.Serialize(writer, objekt)
            End Using

        Catch e As Exception
            b = False
        End Try
        Return b
    End Function

    ''' <summary>
    ''' Callers must cast the result and check for Nothing, which stands alike for a missing file,
    ''' bad XML or a type mismatch.
    ''' </summary>
    Friend Shared Function xml_deserialize(ByVal typ As Type, ByVal datei As String) As Object
        Dim obj As Object = Nothing

        Try
            'datei öffnen, XmlSerializer erzeugen und Daten deserialisieren
            Using myFileStream As New System.IO.StreamReader(datei)
                Dim mySerializer As XmlSerializer
                mySerializer = New XmlSerializer(typ)

                obj = mySerializer.Deserialize(myFileStream)
            End Using
        Catch e As Exception
            obj = Nothing
        End Try
        Return obj
    End Function
End Class
