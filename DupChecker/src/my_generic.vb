''' <summary>
''' Makes deep copies of a list or a single value by serializing it with BinaryFormatter into a
''' memory stream and deserializing a fresh object graph, so every type reached must be
''' serializable.
''' </summary>
Public Class my_generic(Of t)

    Public Shared Function deepcopy(obj As List(Of t)) As List(Of t)

        Dim returnList As List(Of t)

        Dim ms As New System.IO.MemoryStream
        Dim bf = New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
        bf.Serialize(ms, obj)
        ' Rewinding lets Deserialize read from the start instead of the end of what was just
        ' written.
        ms.Position = 0

        returnList = CType(bf.Deserialize(ms), List(Of t))

        Return returnList

    End Function

    Public Shared Function deepcopy_single(obj As t) As t

        Dim returnList As t

        Dim ms As New System.IO.MemoryStream
        Dim bf = New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
        bf.Serialize(ms, obj)
        ms.Position = 0

        returnList = bf.Deserialize(ms)

        Return returnList

    End Function

End Class
