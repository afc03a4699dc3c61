''' <summary>
''' The settings document: the root that CTables.Root returns, holding its Tables elements.
''' </summary>
<System.Serializable()> _
<System.CLSCompliant(true)> _
Public Class CConnections
	Inherits CElement
	Public Const TAG_NAME As String = "Connections"

	Private m_tables As CTablesList
	Public ReadOnly Property Tables() As CTablesList
		Get
			Return m_tables
		End Get
	End Property

	Public Overrides ReadOnly Property TagName() As String
		Get
			Return TAG_NAME
		End Get
	End Property

	Public Sub New()
		MyBase.New(Nothing)
		' The list starts empty so that Tables and Export work before any Import. Import replaces
		' this list rather than adding to it.
		m_tables = New CTablesList
	End Sub

	Public Overrides Sub Import(ByVal parent As XmlNode)
		' No node is held here, so ImportSelf finds the first Connections child of parent. Import
		' therefore takes the document, not the Connections element.
		Dim node As XmlNode = MyBase.ImportSelf(parent)
		m_tables = New CTablesList(Me, node)
	End Sub

	Public Overrides Sub Export(ByVal parent As XmlNode)
		Dim node As XmlNode = MyBase.ExportSelf(parent)
		' ExportSelf appends a new Connections element, and each Tables group writes beneath it.
		m_tables.Export(node)
	End Sub
End Class ' CConnections
