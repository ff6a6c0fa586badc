''' <summary>
''' Stand-in for the program's .resx resources, which are not part of this source. Strings come
''' back as the number in their name (not decoded); images and icons come back as blank
''' placeholders made here, and image lists as a list of blank images. The two hidden keys that
''' name an icon and the one that names an image list are told apart by the id their forms use.
''' </summary>
Friend Class PlaceholderResources
    Inherits System.ComponentModel.ComponentResourceManager

    Public Sub New(ByVal t As Type)
        MyBase.New(t)
    End Sub

    Public Overrides Function GetString(ByVal name As String) As String
        Return GetString(name, Nothing)
    End Function

    Public Overrides Function GetObject(ByVal name As String) As Object
        Return GetObject(name, Nothing)
    End Function

    Public Overrides Function GetString(ByVal name As String, ByVal culture As Globalization.CultureInfo) As String
        Return New String(name.Where(Function(c) Char.IsDigit(c)).ToArray())
    End Function

    Public Overrides Function GetObject(ByVal name As String, ByVal culture As Globalization.CultureInfo) As Object
        If name.EndsWith("Icon") OrElse name = My.Resources.id_1554559443 OrElse name = StringResolver.ResolveString(918924519) Then
            Return New Icon(SystemIcons.Application, 16, 16)
        ElseIf name.EndsWith("ImageStream") OrElse name = My.Resources.id_797483873 Then
            Dim List As New ImageList()
            For i As Integer = 0 To 7
                List.Images.Add(New Bitmap(16, 16))
            Next
            Dim Stream As ImageListStreamer = List.ImageStream
            ' Mono's streamer made from a live list keeps no images of its own: hand it the list's.
            Dim Images = GetType(ImageListStreamer).GetField("images", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
            If Images IsNot Nothing AndAlso Images.GetValue(Stream) Is Nothing Then
                Images.SetValue(Stream, List.Images.Cast(Of Image)().ToArray())
            End If
            Return Stream
        End If
        Return New Bitmap(16, 16)
    End Function

End Class
