Imports Aspose.Words

''' <summary>Bookmark helpers for the report.</summary>
Public Class Bookmarks

    ''' <summary>
    ''' Removes the bookmark and everything from its start to its end: the text in between, and the
    ''' paragraphs and tables lying wholly inside. The paragraphs that held the start and the end are
    ''' removed too when nothing is left in them, so a bookmark around a heading, a table and the empty
    ''' paragraph after it leaves no blank lines behind.
    ''' </summary>
    Public Shared Sub RemoveBookmarkWithContent(ByVal bookmark As Bookmark)
        Dim startNode As Node = bookmark.BookmarkStart
        Dim endNode As Node = bookmark.BookmarkEnd
        Dim root As Node = startNode.Document
        Dim startParagraph As CompositeNode = startNode.ParentNode
        Dim endParagraph As CompositeNode = endNode.ParentNode

        ' Nodes that hold the end cannot go whole; the others between the start and the end can.
        Dim holdsEnd As New HashSet(Of Node)
        Dim ancestor As Node = endNode.ParentNode
        While ancestor IsNot Nothing
            holdsEnd.Add(ancestor)
            ancestor = ancestor.ParentNode
        End While

        Dim toRemove As New List(Of Node)
        Dim node As Node = NextOutside(startNode, root)
        While node IsNot Nothing AndAlso node IsNot endNode
            If holdsEnd.Contains(node) Then
                ' Go into it: part of it lies before the end.
                node = node.NextPreOrder(root)
            Else
                toRemove.Add(node)
                node = NextOutside(node, root)
            End If
        End While

        For Each item As Node In toRemove
            item.Remove()
        Next
        startNode.Remove()
        endNode.Remove()

        For Each paragraph As CompositeNode In New CompositeNode() {startParagraph, endParagraph}
            If paragraph IsNot Nothing AndAlso paragraph.ParentNode IsNot Nothing AndAlso Not paragraph.HasChildNodes Then
                paragraph.Remove()
            End If
        Next
    End Sub

    ''' <summary>The node after this one and all of its children.</summary>
    Private Shared Function NextOutside(ByVal node As Node, ByVal root As Node) As Node
        While node IsNot Nothing AndAlso node IsNot root
            If node.NextSibling IsNot Nothing Then Return node.NextSibling
            node = node.ParentNode
        End While
        Return Nothing
    End Function

End Class
