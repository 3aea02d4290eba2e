''' <summary>
''' Chooses the interface language and the library's bitness for the windows: encastellano is True
''' when the user's interface language is Spanish, and numbits is "32" or "64" after the running
''' process, which names gsdll32.dll or gsdll64.dll.
''' </summary>
Public Class Idiomas
    Public encastellano As Boolean = System.Globalization.CultureInfo.CurrentUICulture.TwoLetterISOLanguageName = "es"
    Public numbits As String = (IntPtr.Size * 8).ToString
End Class
