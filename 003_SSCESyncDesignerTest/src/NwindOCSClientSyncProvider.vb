' SQL Server Compact client sync provider whose connection string comes from application settings
' by default, or from the caller.
Imports Microsoft.Synchronization
Imports Microsoft.Synchronization.Data.Client

Public Class NwindOCSClientSyncProvider
	Inherits SqlCeClientSyncProvider
	Public Sub New()
		MyBase.New
		Me.ConnectionString = Global.SSCESyncDesignerTest.My.MySettings.Default.ClientNwindOCSConnectionString
	End Sub

	Public Sub New(ByVal connectionString As String)
		MyBase.New
		Me.ConnectionString = connectionString
	End Sub
End Class
