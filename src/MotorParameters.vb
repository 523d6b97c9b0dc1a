''' <summary>
''' Stores motor parameter records as strings and persists them as XML. MotorParametersBook keeps
''' its records in an untyped list that the serializer skips. Its array property copies that list
''' out on read and rebuilds it on write, so the array property is what reaches the XML.
''' SerializableData.Save writes to a temporary file before copying it over the target, and Load
''' returns a new instance when the file is missing.
''' </summary>
Public Class MotorParameters : Inherits SerializableData
Public MotorNumber As String
Public Poles As String
Public commutation As String
Public Parameter As String

Public Sub New()
End Sub
End Class

Public Class MotorParametersBook
Inherits SerializableData

''' <summary>
''' The serializer ignores this list, so its contents reach the XML only through the array property
''' below.
''' </summary>
<System.Xml.Serialization.XmlIgnore()> _
Public Items As New ArrayList

Public Sub New()
End Sub

Public Function AddMotor() As MotorParameters
    Dim newMotor As New MotorParameters
    Items.Add(newMotor)
    Return newMotor
End Function

Public Property PrirerelMotorParameters() As MotorParameters()
    Get
        ' An upper bound of Count - 1 gives exactly Count slots, and an empty list gives a
        ' zero-length array.
        Dim values(Items.Count - 1) As MotorParameters
        Items.CopyTo(values)

        Return values
    End Get

    Set(ByVal values As MotorParameters())
        ' A Nothing array leaves the book empty instead of failing.
        Items.Clear()
        If Not values Is Nothing Then
            Dim item As MotorParameters
            For Each item In values
                Items.Add(item)
            Next
        End If
    End Set
End Property

End Class


Public Class SerializableData
Public Sub New()
End Sub

Public Sub Save(ByVal filename As String)
    ' Serializing into filename.tmp first means a serialization error leaves the existing target
    ' file untouched.
    Dim backupFilename As String = filename & ".tmp"

    Dim fileInfo As New System.IO.FileInfo(backupFilename)
    If fileInfo.Exists Then
        fileInfo.Delete()
    End If

    Dim fs As New System.IO.FileStream(backupFilename, IO.FileMode.Create)
    Try
        Save(fs)
    Finally
        fs.Close()
    End Try
    fileInfo.CopyTo(filename, True)
    fileInfo.Delete()
End Sub

Public Sub Save(ByVal stream As System.IO.Stream)

    ' Building the serializer from the runtime type writes subclass members such as the motor
    ' array.
    Dim x As New System.Xml.Serialization.XmlSerializer(Me.GetType)
    x.Serialize(stream, Me)

End Sub

Public Shared Function Load(ByVal filename As String, ByVal newType As Type) As Object

    Dim fileInfo As New System.IO.FileInfo(filename)
    If fileInfo.Exists = False Then
        ' A missing file yields a fresh default instance of newType instead of an error.
        Return Activator.CreateInstance(newType)
    End If

    Dim fs As New System.IO.FileStream(filename, IO.FileMode.Open)
    Try
        Load = Load(fs, newType)
    Finally
        fs.Close()
    End Try
End Function

Public Shared Function Load(ByVal stream As System.IO.Stream, ByVal newType As Type) As Object
    Dim x As New System.Xml.Serialization.XmlSerializer(newType)
    Load = x.Deserialize(stream)
End Function

End Class
