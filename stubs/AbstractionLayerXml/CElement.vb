' Stand-in for the maker's AbstractionLayerXml library, which can't be had: only the members called.
Public MustInherit Class CElement
	Private m_parent As CElement
	Private m_node As XmlNode

	Public MustOverride ReadOnly Property TagName() As String
	Public MustOverride Sub Import(ByVal parent As XmlNode)
	Public MustOverride Sub Export(ByVal parent As XmlNode)

	Public Sub New(ByVal parent As CElement)
		m_parent = parent
	End Sub

	''' <summary>
	''' Reads the element from node itself; later imports look for the TagName child of their parent.
	''' </summary>
	Public Sub New(ByVal parent As CElement, ByVal node As XmlNode)
		m_parent = parent
		m_node = node
		Import(node.ParentNode)
		m_node = Nothing
	End Sub

	Public ReadOnly Property ParentElement() As CElement
		Get
			Return m_parent
		End Get
	End Property

	''' <summary>
	''' The topmost element above, or this element when it has no parent.
	''' </summary>
	Public ReadOnly Property ParentDocument() As CElement
		Get
			If IsNothing(m_parent) Then Return Me
			Return m_parent.ParentDocument
		End Get
	End Property

	Protected Function ImportSelf(ByVal parent As XmlNode) As XmlNode
		If Not IsNothing(m_node) Then Return m_node
		Return parent(TagName)
	End Function

	Protected Function ExportSelf(ByVal parent As XmlNode) As XmlNode
		Dim document As XmlDocument = If(parent.OwnerDocument, CType(parent, XmlDocument))
		Return parent.AppendChild(document.CreateElement(TagName))
	End Function
End Class ' CElement
