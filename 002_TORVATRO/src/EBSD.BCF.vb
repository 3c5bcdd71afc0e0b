Imports System.Xml.Linq

Partial Public Class EBSD

    ''' <summary>
    ''' Values of the XML element balise of the file fichier (Bruker's maps: the element holds the
    ''' map as Base64 of little-endian Singles, one a pixel), as a Single() in pixel order.
    ''' </summary>
    Private Shared Function findxmlbalise(ByVal balise As String, ByVal fichier As String) As Object
        Dim octets() As Byte = BCFReader.GetXmlDataBase64(Document_xml_BCF(fichier), balise)
        Dim valeurs(octets.Length \ 4 - 1) As Single
        For i As Integer = 0 To valeurs.Length - 1
            valeurs(i) = BitConverter.ToSingle(octets, 4 * i)
        Next
        Return valeurs
    End Function

    ''' <summary>
    ''' IPF colour map of the element balise: Base64 of one byte a pixel, given back as a Single()
    ''' in pixel order.
    ''' </summary>
    Private Shared Function findxmlbaliseIPF(ByVal balise As String, ByVal fichier As String) As Object
        Dim octets() As Byte = BCFReader.GetXmlDataBase64(Document_xml_BCF(fichier), balise)
        Dim valeurs(octets.Length - 1) As Single
        For i As Integer = 0 To octets.Length - 1
            valeurs(i) = octets(i)
        Next
        Return valeurs
    End Function

    ''' <summary>
    ''' The XML of the file, cut after its last closing bracket as BCFReader does for its sections.
    ''' </summary>
    Private Shared Function Document_xml_BCF(ByVal fichier As String) As XDocument
        Dim texte As String = IO.File.ReadAllText(fichier, Text.Encoding.GetEncoding(1252))
        Return XDocument.Parse(texte.Substring(0, texte.LastIndexOf(">") + 1))
    End Function

End Class
