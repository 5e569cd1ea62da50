' Stand-in for Softwerx.ROTabControl, the tab strip, which can't be had here. It is a plain
' TabControl that keeps the properties the designer sets (it draws none of them) and, with
' CanReorderTabs, moves a tab that is dragged onto another to that place.
Imports System.Drawing
Imports System.Windows.Forms

Namespace Softwerx
    Public Class ROTabControl
        Inherits TabControl

        Public Enum TextAlign
            Left
        End Enum

        Private draggedTab As TabPage

        Public Property AllowMouseScroll As Boolean
        Public Property CanReorderTabs As Boolean
        Public Property DragCursor As Cursor
        Public Property MarkerImage As Image
        Public Property Mirrored As Boolean
        Public Property ShowDropMarker As Boolean
        Public Property TextAlignment As TextAlign
        Public Property UseSystemStyle As Boolean

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If CanReorderTabs And e.Button = MouseButtons.Left Then
                draggedTab = TabAt(e.Location)
            End If
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If draggedTab IsNot Nothing AndAlso TabAt(e.Location) IsNot draggedTab Then
                Cursor = DragCursor
            End If
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            Dim target As TabPage = TabAt(e.Location)
            If draggedTab IsNot Nothing AndAlso target IsNot Nothing AndAlso target IsNot draggedTab Then
                Dim index As Integer = TabPages.IndexOf(target)
                TabPages.Remove(draggedTab)
                TabPages.Insert(index, draggedTab)
                SelectedTab = draggedTab
            End If
            draggedTab = Nothing
            ResetCursor()
        End Sub

        Private Function TabAt(ByVal location As Point) As TabPage
            For i As Integer = 0 To TabCount - 1
                If GetTabRect(i).Contains(location) Then
                    Return TabPages(i)
                End If
            Next
            Return Nothing
        End Function
    End Class
End Namespace
