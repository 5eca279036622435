' Loads an XML file and prints its node tree depth-first to the console, one indented line per
' node plus any node value.
Imports System.Xml

Public Module XmlOutputTest
	Public Sub Main()
		Dim doc As XmlDocument = New XmlDocument
		doc.Load("..\..\orders.xml")
		DisplayNode(doc.DocumentElement, 0)
		Console.ReadLine()
	End Sub 'Main

	Private Sub DisplayNode( _
			ByVal node As XmlNode, _
			ByVal depth As Integer)
		' Indent is four spaces per level, so a node at depth 2 gets eight.
		Dim blanks As String = New String(" "c, _
		  depth * 4)
		Console.WriteLine(blanks & node.NodeType.ToString _
		  & ": <" & node.Name & ">")
		'Werte ausgeben, sofern vorhanden
		If node.Value <> String.Empty Then
			Console.WriteLine(blanks + "Wert: " + node.Value)
		End If
		'Kindknoten rekursiv anzeigen
		Dim child As XmlNode
		For Each child In node.ChildNodes
			DisplayNode(child, depth + 1)
		Next child
	End Sub 'DisplayNode
End Module 'XmlOutputTest
