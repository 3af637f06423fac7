' Holds the settings for one database: its status, version, name, and the paths of its source,
' converted, backup and blank database files.
Namespace FenlaBex
Public Class DataMdbControlInfo

    Property Status() As Base.DatabaseStatus
    Property DatabaseVersion() As Decimal
    Property DatabaseName() As String
    Property SourceMdbPath() As String
    Property ConvertedMdbPath() As String
    Property BackupFilePath() As String
    Property BlankMdbPath() As String

    ''' <summary>
    ''' Starts as an empty string-to-string dictionary, visible only to derived classes.
    ''' </summary>
    Protected Property conversionTables() As New Generic.Dictionary(Of String, String)
End Class
End Namespace
