''' <summary>
''' Checks how Tables groups are read and written through CConnections. Load imports XML text into a
''' fresh CConnections, and Save exports it into a new document and returns the markup. The facts
''' cover attribute defaults, skipping children not named Table, empty attributes on export, exact
''' round trips with two Tables siblings, and reaching the CConnections from a CTables through
''' Parent and Root.
''' </summary>
Public Class CTablesTests
	Private Shared Function Load(ByVal text As String) As CConnections
		Dim document As New XmlDocument
		document.LoadXml(text)
		Dim connections As New CConnections
		connections.Import(document)
		Return connections
	End Function

	Private Shared Function Save(ByVal connections As CConnections) As String
		Dim document As New XmlDocument
		connections.Export(document)
		Return document.OuterXml
	End Function

	<Fact()> _
	Public Sub ReadsAttributesAndOnlyTableChildren()
		' Other sits between the two Table elements, yet only a and b come out, in document order.
		Dim tables As CTables = Load("<Connections><Tables LastTableName='b' CSharp='c'><Table Name='a'/><Other/><Table Name='b'/></Tables></Connections>").Tables(0)
		Assert.Equal("b", tables.LastTableName)
		Assert.Equal("c", tables.CSharp)
		Assert.Equal("", tables.OutputFolder)
		Assert.Equal({"a", "b"}, tables.Tables.Select(Function(table) table.Name))
	End Sub

	<Fact()> _
	Public Sub ExportWritesEmptyAttributesAndNoTablesNeverRead()
		Dim connections As New CConnections
		connections.Tables.Add(New CTables(connections))
		' A CTables that was never imported writes all three attributes as empty strings and no
		' Table children.
		Assert.Equal("<Connections><Tables LastTableName="""" CSharp="""" OutputFolder="""" /></Connections>", Save(connections))
	End Sub

	<Fact()> _
	Public Sub SiblingTablesKeepTheirValuesThroughExportAndImport()
		Dim text As String = "<Connections><Tables LastTableName=""a"" CSharp=""x"" OutputFolder=""o""><Table Name=""a"" /></Tables><Tables LastTableName="""" CSharp=""y"" OutputFolder="""" /></Connections>"
		Dim connections As CConnections = Load(text)
		Assert.Equal("y", connections.Tables(1).CSharp)
		' Saving, reloading and saving again reproduces the text exactly, so the second Tables
		' keeps CSharp y and empty values instead of taking the first's.
		Assert.Equal(text, Save(Load(Save(connections))))
	End Sub

	<Fact()> _
	Public Sub ParentAndRootReachTheConnections()
		Dim connections As CConnections = Load("<Connections><Tables /></Connections>")
		Assert.Same(connections, connections.Tables(0).Parent)
		Assert.Same(connections, connections.Tables(0).Root)
		' Root throws InvalidCastException when the topmost parent is another CTables rather than
		' a CConnections.
		Assert.Throws(Of InvalidCastException)(Function() New CTables(New CTables(Nothing)).Root)
	End Sub
End Class ' CTablesTests
