''' <summary>
''' Reads the settings file named by the first argument, prints each Tables group's attributes and
''' table names, then writes the settings back to standard output as XML.
''' </summary>
Module Program
	Sub Main(ByVal args() As String)
		Dim document As New XmlDocument
		document.Load(args(0))
		Dim connections As New CConnections
		connections.Import(document)
		For Each tables As CTables In connections.Tables
			Console.WriteLine("LastTableName={0} CSharp={1} OutputFolder={2} Root={3}", tables.LastTableName, tables.CSharp, tables.OutputFolder, tables.Root.TagName)
			For Each table As CTable In tables.Tables
				Console.WriteLine("  Table {0}", table.Name)
			Next
		Next
		Dim output As New XmlDocument
		' An empty XmlDocument works as the export parent: it has no owner document, so it creates
		' the Connections element itself.
		connections.Export(output)
		output.Save(Console.Out)
	End Sub
End Module ' Program
