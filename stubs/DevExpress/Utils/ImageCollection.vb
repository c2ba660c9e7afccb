' Stand-in for DevExpress Utils: the image collection component and the streamer that fills it from resources.
Namespace DevExpress.Utils

    ''' <summary>The images of an ImageCollection, with their key names.</summary>
    Public Class Images
        Inherits System.Collections.ObjectModel.Collection(Of Image)

        Private ReadOnly keys As New Dictionary(Of Integer, String)

        Public Sub SetKeyName(ByVal index As Integer, ByVal name As String)
            keys(index) = name
        End Sub
    End Class

    ''' <summary>A list of images of one size, filled from its ImageStream.</summary>
    Public Class ImageCollection
        Inherits Component
        Implements ISupportInitialize

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public ReadOnly Property Images As New Images()
        Public Property ImageSize As Size = New Size(16, 16)

        ''' <summary>Setting it replaces the images with the streamer's.</summary>
        Public WriteOnly Property ImageStream As ImageCollectionStreamer
            Set(ByVal value As ImageCollectionStreamer)
                Images.Clear()
                If value Is Nothing Then Exit Property
                For Each image As Image In value.Images
                    Images.Add(image)
                Next
                If value.Images.Count > 0 Then ImageSize = value.Images(0).Size
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>The serialized images of an ImageCollection. In resources it is the string "count,width,height",
    ''' which gives that many blank images of that size.</summary>
    <TypeConverter(GetType(ImageCollectionStreamerConverter))>
    Public Class ImageCollectionStreamer
        Friend ReadOnly Images As New List(Of Image)

        Friend Shared Function FromDescription(ByVal description As String) As ImageCollectionStreamer
            Dim parts() As String = description.Split(","c)
            If parts.Length <> 3 Then Throw New FormatException("Expected ""count,width,height"": " & description)
            Dim count As Integer = Integer.Parse(parts(0).Trim(), Globalization.CultureInfo.InvariantCulture)
            Dim width As Integer = Integer.Parse(parts(1).Trim(), Globalization.CultureInfo.InvariantCulture)
            Dim height As Integer = Integer.Parse(parts(2).Trim(), Globalization.CultureInfo.InvariantCulture)
            Dim streamer As New ImageCollectionStreamer()
            For index As Integer = 1 To count
                streamer.Images.Add(New Bitmap(width, height))
            Next
            Return streamer
        End Function
    End Class

    ''' <summary>Makes an ImageCollectionStreamer from its "count,width,height" string.</summary>
    Public Class ImageCollectionStreamerConverter
        Inherits TypeConverter

        Public Overrides Function CanConvertFrom(ByVal context As ITypeDescriptorContext, ByVal sourceType As Type) As Boolean
            Return sourceType Is GetType(String) OrElse MyBase.CanConvertFrom(context, sourceType)
        End Function

        Public Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As Globalization.CultureInfo, ByVal value As Object) As Object
            If TypeOf value Is String Then Return ImageCollectionStreamer.FromDescription(CStr(value))
            Return MyBase.ConvertFrom(context, culture, value)
        End Function
    End Class

End Namespace
