' Stand-in for the Jet OLE DB connection string builder: Jet-style keys, of which only Data Source is used.
Imports System.Data.Common

Namespace Jet.OleDb

    Public Class OleDbConnectionStringBuilder
        Inherits DbConnectionStringBuilder

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            MyBase.New()
            Me.ConnectionString = connectionString
        End Sub

        Public Property DataSource() As String
            Get
                Dim value As Object = Nothing
                If Me.TryGetValue("Data Source", value) AndAlso value IsNot Nothing Then Return value.ToString()
                Return ""
            End Get
            Set(ByVal value As String)
                Me("Data Source") = value
            End Set
        End Property

        Public Property Provider() As String
            Get
                Dim value As Object = Nothing
                If Me.TryGetValue("Provider", value) AndAlso value IsNot Nothing Then Return value.ToString()
                Return ""
            End Get
            Set(ByVal value As String)
                Me("Provider") = value
            End Set
        End Property

    End Class

End Namespace
