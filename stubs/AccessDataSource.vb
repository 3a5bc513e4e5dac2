' Stand-in for Access through AccessDataSource: Mono's own builds an OleDbConnection, which is not
' implemented and crashes the server. Web.config's tagMapping builds this class for every
' <asp:AccessDataSource>; it reads the DataFile through SQLite (Mono.Data.Sqlite) instead.
Imports System.Data.Common
Imports System.Web.UI.WebControls

Public Class SqliteAccessDataSource
    Inherits AccessDataSource

    Protected Overrides Function CreateDataSourceView(ByVal viewName As String) As SqlDataSourceView
        Return New SqlDataSourceView(Me, viewName, Context)
    End Function

    Protected Overrides Function GetDbProviderFactory() As DbProviderFactory
        Return DbProviderFactories.GetFactory("Mono.Data.Sqlite")
    End Function
End Class
