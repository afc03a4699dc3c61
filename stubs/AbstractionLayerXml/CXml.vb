' Stand-in for the maker's AbstractionLayerXml library, which can't be had: only the members called.
Public Class CXml
	''' <summary>
	''' The child nodes of node named name; ignoreCase True compares the names without case.
	''' </summary>
	Public Shared Function ChildNodes(ByVal node As XmlNode, ByVal name As String, ByVal ignoreCase As Boolean) As List(Of XmlNode)
		Dim list As New List(Of XmlNode)
		For Each child As XmlNode In node.ChildNodes
			If String.Compare(child.Name, name, ignoreCase) = 0 Then list.Add(child)
		Next
		Return list
	End Function

	Public Shared Function AttributeStr(ByVal node As XmlNode, ByVal name As String, ByVal defaultValue As String) As String
		Dim attribute As XmlAttribute = node.Attributes(name)
		If IsNothing(attribute) Then Return defaultValue
		Return attribute.Value
	End Function

	Public Shared Sub AttributeSet(ByVal node As XmlNode, ByVal name As String, ByVal value As String)
		CType(node, XmlElement).SetAttribute(name, value)
	End Sub
End Class ' CXml
