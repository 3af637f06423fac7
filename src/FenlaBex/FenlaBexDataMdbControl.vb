' Declares the tables and SQL used to convert a data MDB to database version 4, supplied to an
' inherited conversion base through overrides. LoadConversionInfo fills the inherited
' ConversionInfo list, and PostConversion adds no extra work. AfterConvertedIsConnected applies
' account fix-ups through AccountBO. ValidateDataMdb passes validation straight to the base class.
Imports FenlaBex.Base
Imports FenlaBex.Business

Namespace FenlaBex

Public Class FenlaBexDataMdbControl
    Inherits DataMdbControlBase

    Public Function RunConversion() As Boolean
    End Function

    ''' <summary>
    ''' Returns the inherited ValidateMdb result unchanged.
    ''' </summary>
    Public Function ValidateDataMdb(ByVal mdbPath As String) As Boolean
        Return ValidateMdb(mdbPath)
    End Function

    ''' <summary>
    ''' Success is unconditional: the maps are only queued here, so nothing can fail at this step.
    ''' </summary>
    Protected Overrides Function LoadConversionInfo() As Boolean
        AddConversionMaps()
        Return True
    End Function

    Public Sub AfterConvertedIsConnected()
        ' Split codes are added before expense business percentages are set, in that fixed order
        ' on one AccountBO instance.
        Using accountBO As New AccountBO
        accountBO.AddSplitCodes()
        accountBO.SetExpenseBussinessPercent()
        accountBO.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' Always reports success without further steps.
    ''' </summary>
    Protected Overrides Function PostConversion() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Each table map is version 4.0 with one common table name, appended in the order listed.
    ''' </summary>
    Private Sub AddConversionMaps()
        Dim mapItem As ConversionMap

        mapItem = New ConversionMap
        mapItem.DatabaseVersion = 4.0
        mapItem.CommonMappingTable = "SplitCodes"
        ConversionInfo.Add(mapItem)

        mapItem = New ConversionMap
        mapItem.DatabaseVersion = 4.0
        mapItem.CommonMappingTable = "Accounts"
        ConversionInfo.Add(mapItem)

        mapItem = New ConversionMap
        mapItem.DatabaseVersion = 4.0
        mapItem.CommonMappingTable = "FormLetterStrataLots"
        ConversionInfo.Add(mapItem)

        mapItem = New ConversionMap
        mapItem.DatabaseVersion = 4.0
        mapItem.CommonMappingTable = "PaymentReceipts"
        ConversionInfo.Add(mapItem)

        mapItem = New ConversionMap
        mapItem.DatabaseVersion = 4.0
        mapItem.CommonMappingTable = "Invoices"
        ConversionInfo.Add(mapItem)

        mapItem = New ConversionMap
        mapItem.DatabaseVersion = 4.0
        mapItem.CommonMappingTable = "ChartOfAccounts"
        ConversionInfo.Add(mapItem)

        mapItem = New ConversionMap
        mapItem.DatabaseVersion = 4.0
        mapItem.CommonMappingTable = "BankInfo"  ' In common now!
        ConversionInfo.Add(mapItem)

        mapItem = New ConversionMap
        mapItem.DatabaseVersion = 4.0
        mapItem.CommonMappingTable = "Registrations"
        ConversionInfo.Add(mapItem)

        mapItem = New ConversionMap
        mapItem.DatabaseVersion = 4.0
        mapItem.CommonMappingTable = "FinancialYears"
        ConversionInfo.Add(mapItem)

        ' This map carries SQL instead of a table name, inserting the value 4 into BuildInfo at
        ' the same version as the table maps.
        mapItem = New ConversionMap
        mapItem.DatabaseVersion = 4
        mapItem.InsertSql = "Insert into BuildInfo Values(4)"
        mapItem.SelectSql = "Select * From BuildInfo"
        ConversionInfo.Add(mapItem)
    End Sub

End Class

End Namespace
