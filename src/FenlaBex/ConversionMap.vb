' Holds one conversion's database version, common mapping table name, and select and insert SQL
' text as plain settable properties, with no checks.
Namespace FenlaBex

Public Class ConversionMap

    ''' <summary>
    ''' The string fields start as "", so a property that was never set still never returns Nothing.
    ''' </summary>
    Private msSelectSql As String = ""
    Private msInsertSql As String = ""
    ''' <summary>
    ''' Left uninitialised, so DatabaseVersion reads 0 until it is set.
    ''' </summary>
    Private mcDatabaseVersion As Decimal
    Private msCommonMappingTable As String = ""

   Public Property DatabaseVersion() As Decimal
        Get
            Return mcDatabaseVersion
        End Get
        Set(ByVal value As Decimal)
            mcDatabaseVersion = value
        End Set
   End Property

   Public Property CommonMappingTable() As String
        Get
            Return msCommonMappingTable
        End Get
        Set(ByVal value As String)
            ' Visual Basic ignores case, so Value is the setter's value parameter.
            msCommonMappingTable = Value
        End Set
    End Property

    Public Property SelectSql() As String
        Get
            Return msSelectSql
        End Get
        Set(ByVal value As String)
            msSelectSql = value
        End Set
    End Property


    Public Property InsertSql() As String
        Get
            Return msInsertSql
        End Get
        Set(ByVal value As String)
            msInsertSql = value
        End Set
    End Property


End Class

End Namespace
