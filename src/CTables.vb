' Keeps a set of table definitions together with three text settings: the last table name, a C#
' string and an output folder. It moves them to and from XML. Import reads the settings from
' attributes, with empty strings as defaults, and builds one CTable for each "Table" child node.
' Export writes the same attributes back, then each table in list order. CTableList and
' CTablesList build their items from matching child nodes in document order and export each item
' in turn.
Imports Microsoft.VisualBasic
Imports log = AbstractionLayer.CLog
Imports trace = AbstractionLayer.CTrace
Imports scripting = AbstractionLayer.CScripting
Imports num = AbstractionLayer.CNumeric
Imports convert = AbstractionLayer.CConvert
Imports config = AbstractionLayer.CConvert
Imports str = AbstractionLayerXml.CString
Imports xml = AbstractionLayerXml.CXml
Imports AbstractionLayerXml
Imports col = AbstractionLayer.CCollection
Imports System.Xml

<System.Serializable()> _
<System.CLSCompliant(true)> _
Public Class CTableList
	Inherits Generic.List(Of CTable)
	Public Sub New()
		MyBase.New()
	End Sub

	Public Sub New(ByVal parent As CTables, ByVal node As XmlNode)
		' The capacity counts all child nodes, not only the matching ones, so it can be larger
		' than the final item count.
		MyBase.New(node.ChildNodes.Count)
		For Each child As XmlNode In xml.ChildNodes(node, "Table", True)
			Add(New CTable(parent, child))
		Next
	End Sub

	Public Sub Export(ByVal node As XmlNode)
		For Each table As CTable In Me
			table.Export(node)
		Next
	End Sub
End Class ' CTableList

<System.Serializable()> _
<System.CLSCompliant(true)> _
Public Class CTables
	Inherits CElement
	Public Const TAG_NAME As String = "Tables"

	Private m_lastTableName As String
	Public Property LastTableName() As String
		Get
			Return m_lastTableName
		End Get
		Set(ByVal value As String)
			m_lastTableName = value
		End Set
	End Property

	Private m_cSharp As String
	Public Property CSharp() As String
		Get
			Return m_cSharp
		End Get
		Set(ByVal value As String)
			m_cSharp = value
		End Set
	End Property

	Private m_outputFolder As String
	Public Property OutputFolder() As String
		Get
			Return m_outputFolder
		End Get
		Set(ByVal value As String)
			m_outputFolder = value
		End Set
	End Property

	Private m_tables As CTableList
	Public ReadOnly Property Tables() As CTableList
		Get
			' The list is created empty on first access, so callers can add tables to a new
			' element without checking for Nothing.
			If IsNothing(m_tables) Then m_tables = New CTableList
			Return m_tables
		End Get
	End Property

	Public Overrides ReadOnly Property TagName() As String
		Get
			Return TAG_NAME
		End Get
	End Property

	''' <summary>
	''' Shadows hides the base member and returns the parent element passed to the constructor
	''' chain.
	''' </summary>
	Public Shadows ReadOnly Property Parent() As CElement
		Get
			Return MyBase.ParentElement
		End Get
	End Property

	Public ReadOnly Property Root() As CConnections
		Get
			' CType throws if the owning document is some type other than CConnections.
			Return CType(MyBase.ParentDocument, CConnections)
		End Get
	End Property

	Public Sub New(ByVal parent As CElement)
		MyBase.New(parent)
		m_lastTableName = String.Empty
		m_cSharp = String.Empty
		m_outputFolder = String.Empty
		m_tables = Nothing
	End Sub

	Friend Sub New(ByVal parent As CElement, ByVal node As XmlNode)
		MyBase.New(parent, node)
	End Sub

	Public Overrides Sub Import(ByVal parent As XmlNode)
		Dim node As XmlNode = MyBase.ImportSelf(parent)
		m_lastTableName = xml.AttributeStr(node, "LastTableName", String.Empty)
		m_cSharp = xml.AttributeStr(node, "CSharp", String.Empty)
		m_outputFolder = xml.AttributeStr(node, "OutputFolder", String.Empty)
		' Import always builds a new list, so any tables added before the call are dropped.
		m_tables = New CTableList(Me, node)
	End Sub

	Public Overrides Sub Export(ByVal parent As XmlNode)
		Dim node As XmlNode = MyBase.ExportSelf(parent)
		xml.AttributeSet(node, "LastTableName", m_lastTableName)
		xml.AttributeSet(node, "CSharp", m_cSharp)
		xml.AttributeSet(node, "OutputFolder", m_outputFolder)
		' The field is tested directly instead of through Tables, so an element whose list was
		' never touched writes no table children.
		If Not IsNothing(m_tables) Then m_tables.Export(node)
	End Sub
End Class ' CTables

<System.Serializable()> _
<System.CLSCompliant(true)> _
Public Class CTablesList
	Inherits Generic.List(Of CTables)
	Public Sub New()
		MyBase.New()
	End Sub

	Public Sub New(ByVal parent As CElement, ByVal node As XmlNode)
		MyBase.New(node.ChildNodes.Count)
		' Matches on TAG_NAME, the same value that TagName returns for each CTables.
		For Each child As XmlNode In xml.ChildNodes(node, CTables.TAG_NAME, True)
			Add(New CTables(parent, child))
		Next
	End Sub

	Public Sub Export(ByVal node As XmlNode)
		For Each tables As CTables In Me
			tables.Export(node)
		Next
	End Sub
End Class ' CTablesList
