Imports System.IO

''' <summary>
''' Counter of wrong activation attempts per product, and the licence file of a product.
''' </summary>
Public Module ModAllgemein

    ''' <summary>
    ''' Number of wrong activation codes after which the product is locked.
    ''' </summary>
    Public Const MaxFehlversuche As Integer = 10

    Private Function getErrorFileName(ByVal p_ProduktName As String) As String
        Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Galnelio.Lizenz", p_ProduktName & ".fehler")
    End Function

    Private Function getErrors(ByVal p_ProduktName As String) As Integer
        Dim anzahl As Integer = 0
        If File.Exists(getErrorFileName(p_ProduktName)) Then Integer.TryParse(File.ReadAllText(getErrorFileName(p_ProduktName)), anzahl)
        Return anzahl
    End Function

    ''' <summary>
    ''' False once the product has had MaxFehlversuche wrong activation codes.
    ''' </summary>
    Public Function checkErrors(ByVal p_ProduktName As String) As Boolean
        Return getErrors(p_ProduktName) < MaxFehlversuche
    End Function

    Public Sub increaseError(ByVal p_ProduktName As String)
        Dim anzahl As Integer = getErrors(p_ProduktName) + 1
        Directory.CreateDirectory(Path.GetDirectoryName(getErrorFileName(p_ProduktName)))
        File.WriteAllText(getErrorFileName(p_ProduktName), CStr(anzahl))
    End Sub

    Public Sub resetErrors(ByVal p_ProduktName As String)
        If File.Exists(getErrorFileName(p_ProduktName)) Then File.Delete(getErrorFileName(p_ProduktName))
    End Sub

    ''' <summary>
    ''' Licence file of a product: ApplicationData\Firma\Produkt.lic
    ''' </summary>
    Public Function getLicenseFileNameByProduct(ByVal p_ProduktFirma As String, ByVal p_ProduktName As String) As String
        Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), p_ProduktFirma, p_ProduktName & ".lic")
    End Function

End Module
