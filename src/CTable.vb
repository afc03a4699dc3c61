''' <summary>
''' One Table element that holds a single Name attribute. Its CTables owner builds it from its node,
''' it reads Name during construction, and on export it appends a new Table element carrying that
''' Name.
''' </summary>
<System.Serializable()> _
<System.CLSCompliant(true)> _
Public Class CTable
	Inherits CElement
	Public Const TAG_NAME As String = "Table"

	Private m_name As String
	Public Property Name() As String
		Get
			Return m_name
		End Get
		Set(ByVal value As String)
			m_name = value
		End Set
	End Property

	Public Overrides ReadOnly Property TagName() As String
		Get
			Return TAG_NAME
		End Get
	End Property

	Friend Sub New(ByVal parent As CTables, ByVal node As XmlNode)
		' The base constructor holds node and calls Import, so Name is already read when this
		' constructor returns.
		MyBase.New(parent, node)
	End Sub

	Public Overrides Sub Import(ByVal parent As XmlNode)
		Dim node As XmlNode = MyBase.ImportSelf(parent)
		' A missing Name attribute yields the empty string.
		m_name = xml.AttributeStr(node, "Name", String.Empty)
	End Sub

	Public Overrides Sub Export(ByVal parent As XmlNode)
		Dim node As XmlNode = MyBase.ExportSelf(parent)
		xml.AttributeSet(node, "Name", m_name)
	End Sub
End Class ' CTable
