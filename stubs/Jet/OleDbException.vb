' Stand-in for the Jet OLE DB provider's exception type: any error the data engine reports.
Imports System.Data.Common

Namespace Jet.OleDb

    <Serializable()>
    Public Class OleDbException
        Inherits DbException

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub

    End Class

End Namespace
