Imports System.IO
Imports PdfSharp.Fonts

''' <summary>
''' Da a PDFsharp los archivos .ttf de las fuentes que usa CreaDocumentosPDF (Verdana, Arial). Bajo Mono
''' PDFsharp no puede leer las fuentes del sistema (pide user32 GetDC y gdi32 GetFontData); aquí se buscan
''' en las carpetas de fuentes: el archivo de la familia (verdana.ttf, verdanab.ttf...) o, si no está
''' instalada, DejaVu Sans. Form1 lo registra al iniciar.
''' </summary>
Public Class ResolverFuentes
    Implements IFontResolver

    Private Shared archivos As Dictionary(Of String, String)

    Public Function ResolveTypeface(familyName As String, isBold As Boolean, isItalic As Boolean) As FontResolverInfo Implements IFontResolver.ResolveTypeface
        Dim nombre As String = familyName.Replace(" ", "").ToLower()
        Dim sufijos() As String = If(isBold AndAlso isItalic, {"z", "bi"}, If(isBold, {"b", "bd"}, If(isItalic, {"i"}, {""})))
        Dim sufijoDejaVu As String = If(isBold AndAlso isItalic, "-boldoblique", If(isBold, "-bold", If(isItalic, "-oblique", "")))
        For Each candidato In sufijos.Select(Function(s) nombre & s).Concat({"dejavusans" & sufijoDejaVu})
            Dim archivo As String = Nothing
            If Fuentes().TryGetValue(candidato & ".ttf", archivo) Then Return New FontResolverInfo(archivo)
        Next
        Return PlatformFontResolver.ResolveTypeface(familyName, isBold, isItalic)
    End Function

    Public Function GetFont(faceName As String) As Byte() Implements IFontResolver.GetFont
        Return File.ReadAllBytes(faceName)
    End Function

    Private Shared Function Fuentes() As Dictionary(Of String, String)
        If archivos Is Nothing Then
            archivos = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            For Each carpeta In {Environment.GetFolderPath(Environment.SpecialFolder.Fonts), "/usr/share/fonts", "/usr/local/share/fonts"}
                If carpeta <> "" AndAlso Directory.Exists(carpeta) Then
                    For Each archivo In Directory.GetFiles(carpeta, "*.ttf", SearchOption.AllDirectories)
                        If Not archivos.ContainsKey(Path.GetFileName(archivo)) Then archivos.Add(Path.GetFileName(archivo), archivo)
                    Next
                End If
            Next
        End If
        Return archivos
    End Function
End Class
