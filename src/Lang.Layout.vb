' Lines up WinForms controls inside a form: it gives a group one common left edge, one common
' width, or a single row running left to right with a fixed gap. Each helper takes two to six
' controls and treats Nothing as the end of the optional list. Layout reads each control's current
' Width, so calling LayoutWidth first lets the row positions use the widened sizes. The helpers
' share no state apart from the class's space value, which the first Layout overload uses as its
' gap.
Friend Partial Class Lang

    ''' <summary>
    ''' Moves every given control to the largest Left among them, so all edges match the rightmost
    ''' one. For example, Left values of 10, 25 and 18 all become 25.
    ''' </summary>
    Public Shared Sub Align2Left(ByVal item1 As Control, ByVal item2 As Control, _
                         Optional ByVal item3 As Control = Nothing, Optional ByVal item4 As Control = Nothing)
        Dim item1_left As Integer = item1.Left
        Dim item2_left As Integer = item2.Left
        Dim left As Integer = 0
        If item3 IsNot Nothing Then
            Dim item3_left As Integer = item3.Left
            ' item4 is read only inside this branch, so it is ignored whenever item3 is Nothing.
            If item4 IsNot Nothing Then
                Dim item4_left As Integer = item4.Left
                left = Math.Max(item1_left, Math.Max(Math.Max(item2_left, item3_left), item4_left))
                item1.Left = left
                item2.Left = left
                item3.Left = left
                item4.Left = left
            Else
                left = Math.Max(item1_left, Math.Max(item2_left, item3_left))
                item1.Left = left
                item2.Left = left
                item3.Left = left
            End If

        Else
            left = Math.Max(item1_left, item2_left)
            item1.Left = left
            item2.Left = left
        End If
    End Sub

    Public Shared Sub LayoutWidth(ByVal item1 As Control, ByVal item2 As Control, _
                          Optional ByVal item3 As Control = Nothing, Optional ByVal item4 As Control = Nothing, _
                          Optional ByVal item5 As Control = Nothing)
        ' The two required controls set the starting maximum. Each optional control is then
        ' checked on its own, so a Nothing item3 doesn't stop item4 or item5 from counting.
        Dim width As Integer = Math.Max(item1.Width, item2.Width)
        If item3 IsNot Nothing Then
            width = Math.Max(width, item3.Width)
        End If
        If item4 IsNot Nothing Then
            width = Math.Max(width, item4.Width)
        End If
        If item5 IsNot Nothing Then
            width = Math.Max(width, item5.Width)
        End If

        ' Widths are assigned only after the maximum is complete, so no resize changes the
        ' comparison. For example, widths of 80 and 120 both become 120.
        item1.Width = width
        item2.Width = width
        If item3 IsNot Nothing Then
            item3.Width = width
        End If
        If item4 IsNot Nothing Then
            item4.Width = width
        End If
        If item5 IsNot Nothing Then
            item5.Width = width
        End If
    End Sub

    Public Shared Sub Layout(ByVal item1 As Control, ByVal item2 As Control, _
                             Optional ByVal item3 As Control = Nothing, Optional ByVal item4 As Control = Nothing, _
                             Optional ByVal item5 As Control = Nothing, Optional ByVal item6 As Control = Nothing)
        ' item1 never moves. Each later Left comes from the already updated Left of the control
        ' before it, so offsets build up along the row. For example, Left 10 and Width 50 with
        ' space 6 put item2 at 66.
        item2.Left = item1.Left + item1.Width + space
        ' The chain stops at the first Nothing, and any controls after it stay where they are.
        If item3 IsNot Nothing Then
            item3.Left = item2.Left + item2.Width + space
            If item4 IsNot Nothing Then
                item4.Left = item3.Left + item3.Width + space
                If item5 IsNot Nothing Then
                    item5.Left = item4.Left + item4.Width + space
                    If item6 IsNot Nothing Then
                        item6.Left = item5.Left + item5.Width + space
                    End If
                End If
            End If
        End If
    End Sub

    Public Shared Sub Layout(ByVal distance As Integer, ByVal item1 As Control, ByVal item2 As Control, _
                             Optional ByVal item3 As Control = Nothing, Optional ByVal item4 As Control = Nothing, _
                             Optional ByVal item5 As Control = Nothing, Optional ByVal item6 As Control = Nothing)
        ' This works the same as the overload above, but uses the caller's distance as the gap
        ' instead of space.
        item2.Left = item1.Left + item1.Width + distance
        If item3 IsNot Nothing Then
            item3.Left = item2.Left + item2.Width + distance
            If item4 IsNot Nothing Then
                item4.Left = item3.Left + item3.Width + distance
                If item5 IsNot Nothing Then
                    item5.Left = item4.Left + item4.Width + distance
                    If item6 IsNot Nothing Then
                        item6.Left = item5.Left + item5.Width + distance
                    End If
                End If
            End If
        End If
    End Sub
End Class
