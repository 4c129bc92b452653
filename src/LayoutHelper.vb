''' <summary>
''' Sizes and places controls by percentages of the primary screen's working area, so the form
''' fills the screen it opens on whatever its resolution.
''' </summary>
Public Class LayoutHelper
    Private ReadOnly area As Rectangle = Screen.PrimaryScreen.WorkingArea

    Private Function Across(ByVal percent As Double) As Integer
        Return CInt(area.Width * percent / 100)
    End Function

    Private Function Down(ByVal percent As Double) As Integer
        Return CInt(area.Height * percent / 100)
    End Function

    ''' <summary>
    ''' Gives obj a width of w and a height of h percent of the working area, at x and y percent
    ''' of it from the working area's top left corner.
    ''' </summary>
    Public Sub Set_Object(ByVal obj As Control, ByVal w As Double, ByVal h As Double, ByVal x As Double, ByVal y As Double)
        obj.Bounds = New Rectangle(area.X + Across(x), area.Y + Down(y), Across(w), Down(h))
    End Sub

    ''' <summary>
    ''' Finds the control named childName among parent's controls and gives it a width of w and a
    ''' height of h percent of the working area, at x and y percent of it from parent's top left.
    ''' A TableLayoutPanel parent still puts each child in its own cell, cut to the cell's size.
    ''' </summary>
    Public Sub Set_ChildObject(ByVal parent As Control, ByVal childName As String, ByVal w As Double, ByVal h As Double, ByVal x As Double, ByVal y As Double)
        parent.Controls(childName).Bounds = New Rectangle(Across(x), Down(y), Across(w), Down(h))
    End Sub

    ''' <summary>
    ''' Places group in its own parent as Set_ChildObject does from w, h, x and y, then stacks
    ''' group's controls in designer order: each cw wide and ch high (percent of the working
    ''' area), cx percent of the group's width in from its left, the first cy percent of the
    ''' working area's height below the caption and each next one ch below the one before.
    ''' </summary>
    Public Sub Set_Parent_n_ChildObject(ByVal group As Control, ByVal w As Double, ByVal h As Double, ByVal x As Double, ByVal y As Double, ByVal cw As Double, ByVal ch As Double, ByVal cx As Double, ByVal cy As Double)
        Set_ChildObject(group.Parent, group.Name, w, h, x, y)
        Dim top As Integer = group.DisplayRectangle.Top + Down(cy)
        For Each child As Control In group.Controls
            child.Bounds = New Rectangle(CInt(group.Width * cx / 100), top, Across(cw), Down(ch))
            top += Down(ch)
        Next
    End Sub
End Class
