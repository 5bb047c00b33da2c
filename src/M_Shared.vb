Imports ISH

''' <summary>
''' Helpers shared by the plug-in's controls: the image files of inventory items, named after the
''' inventory number, in the folder that the property RKVView.Kunstmanagement.ImagePath names.
''' </summary>
Public Module M_Shared
    Private ReadOnly ImageExtensions() As String = {".jpg", ".gif", ".png", ".bmp"}

    ''' <summary>The path of the item's image file, "" where none exists.</summary>
    Public Function ImagePathFromInventarNr(ByVal InventarNr As String) As String
        Dim folder As String = PropertyService.Get(Of String)("RKVView.Kunstmanagement.ImagePath", "")
        If folder = String.Empty OrElse InventarNr = String.Empty Then Return ""
        For Each ext As String In ImageExtensions
            Dim path As String = IO.Path.Combine(folder, InventarNr & ext)
            If IO.File.Exists(path) Then Return path
        Next
        Return ""
    End Function

    ''' <summary>The item's image, copied into memory so that the file stays free; Nothing where none exists.</summary>
    Public Function ImageFromInventarNr(ByVal InventarNr As String) As Image
        Dim path As String = ImagePathFromInventarNr(InventarNr)
        If path = String.Empty Then Return Nothing
        Using img As Image = Image.FromFile(path)
            Return New Bitmap(img)
        End Using
    End Function
End Module
