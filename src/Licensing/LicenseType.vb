Namespace Licensing

    ''' <summary>
    ''' How a licence check treats a missing licence.
    ''' </summary>
    Public Enum LicenseType
        ' Offers the activation dialog, whose purchase link goes straight to the given address.
        DirectToUrl = 1
    End Enum

End Namespace
