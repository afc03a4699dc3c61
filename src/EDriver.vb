''' <summary>
''' Database drivers, each given an explicit fixed integer value.
''' </summary>
Public Enum EDriver
	MsAccess = 0
	SqlServer = 1
	MySql = 2
	OleDb = 3
	Oracle = 4
End Enum ' EDriver
