Imports System.Reflection

Namespace Licensing

    ''' <summary>
    ''' The product a licence is asked for: its name and version as the licence service knows them.
    ''' </summary>
    Public Class LicenseProductInfo

        Private ReadOnly _productName As String
        Private ReadOnly _version As Version

        Public Sub New(ByVal productName As String, ByVal version As Version)
            _productName = productName
            _version = version
        End Sub

        Public ReadOnly Property ProductName() As String
            Get
                Return _productName
            End Get
        End Property

        Public ReadOnly Property Version() As Version
            Get
                Return _version
            End Get
        End Property

        ''' <summary>
        ''' This program, from its assembly's product name and version.
        ''' </summary>
        Public Shared ReadOnly Property Current() As LicenseProductInfo
            Get
                Dim program As Assembly = GetType(LicenseProductInfo).Assembly
                Dim name As String = FenlaBex.Base.AppSettings.AppDisplayName
                Dim product As AssemblyProductAttribute = CType(Attribute.GetCustomAttribute(program, GetType(AssemblyProductAttribute)), AssemblyProductAttribute)
                If product IsNot Nothing AndAlso product.Product.Length > 0 Then name = product.Product
                Return New LicenseProductInfo(name, program.GetName().Version)
            End Get
        End Property

        ''' <summary>
        ''' The solution a full licence of this program is issued for: product name and major version.
        ''' </summary>
        Public Shared ReadOnly Property SolutionNumber() As String
            Get
                Dim info As LicenseProductInfo = Current
                Return info.ProductName & " " & info.Version.Major.ToString()
            End Get
        End Property

    End Class

End Namespace
