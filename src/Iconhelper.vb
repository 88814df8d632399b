Imports System.IO

''' <summary>
''' Pictures for download's folder tree.
''' </summary>
Public Class Iconhelper
    ''' <summary>
    ''' An image of the chosen size for a file, a folder, a drive or an extension key such as
    ''' ".txt": the file's associated icon where the file exists, else a plain system icon.
    ''' </summary>
    Public Shared Function GetIconImage(ByVal path As String, ByVal size As IconSizes) As Image
        Dim side As Integer = If(size = IconSizes.Large32x32, 32, 16)
        Dim ico As Icon = Nothing
        If File.Exists(path) Then ico = Icon.ExtractAssociatedIcon(path)
        If ico Is Nothing Then ico = If(Directory.Exists(path), SystemIcons.Application, SystemIcons.WinLogo)
        Return New Bitmap(ico.ToBitmap(), side, side)
    End Function
End Class
