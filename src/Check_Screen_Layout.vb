Imports System.IO
Imports System.Xml.Serialization

'''<summary>
''' Class that contains data to save
'''</summary>
<Serializable>
Public MustInherit Class ContractBase(Of T)
    Implements ICloneable

    ''' <summary>
    ''' Write content to a string in XML format
    ''' </summary>
    Public Function ToXml() As String
        ' Builds the serializer from the runtime type, so fields of the derived class are
        ' written, not just those of ContractBase.
        Dim s As New XmlSerializer(Me.GetType())
        Using w As New StringWriter
            s.Serialize(w, Me)
            w.Flush()
            Return w.ToString()
        End Using
    End Function
    ''' <summary>
    ''' Read data from an XML contained in a string into a class
    ''' </summary>
    Public Shared Function FromXml(ByVal xmlData As String) As T
        ' Both Nothing and "" are rejected here, before any parsing, with
        ' ArgumentNullException.
        If String.IsNullOrEmpty(xmlData) Then
            Throw New ArgumentNullException("xmlData can't be empty")
        End If
        Dim s As New XmlSerializer(GetType(T))
        Using r As New StringReader(xmlData)
            Try
                Return DirectCast(s.Deserialize(r), T)
            Catch ex As Exception
                ' Any deserialization failure reaches the caller as InvalidOperationException,
                ' with the original error kept as the inner exception.
                Throw New InvalidOperationException("Failed to deserialize", ex)
            End Try
        End Using
    End Function

    ''' <summary>
    ''' Standard clone function
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
        ' MemberwiseClone is shallow: arrays and other reference fields are shared between the
        ' original and the copy.
        Return Me.MemberwiseClone()
    End Function

End Class
<Serializable>
Public NotInheritable Class Mode

    Private m_Size As Size

    Private m_bpp As Integer

    Private m_Frequency As Integer

    Sub New()
        ' Nothing to initialize here
    End Sub

    ''' <summary>
    ''' Width, height, colour depth and refresh rate are copied into fields, so later changes to
    ''' settings don't affect this Mode.
    ''' </summary>
    Friend Sub New(ByVal settings As DisplayInterop.DeviceMode)
        m_Size = New Size(CInt(settings.PelsWidth), CInt(settings.PelsHeight))
        m_bpp = CInt(settings.BitsPerPel)
        m_Frequency = CInt(settings.DisplayFrequency)
    End Sub

    Public Function GetSize() As Size
        Return Me.m_Size
    End Function

    Public Function GetBitsPerPixel() As Integer
        Return Me.m_bpp
    End Function

    Public Function GetFrequency() As Integer
        Return Me.m_Frequency
    End Function

End Class
