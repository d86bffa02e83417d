''' <summary>
''' Class add to reference to project and change Inherits System.Windows.Forms.ListBox to Inherits MyMaelstrom.myListBox to draw rectangle around selected item
''' Also add in designer with line: Me.Action.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
''' </summary>
Public Class myListBox
    Inherits System.Windows.Forms.ListBox

    Public Sub New()
        ' OwnerDrawVariable raises MeasureItem for each item, so every row can have its own
        ' height.
        Me.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
    End Sub

    Private Sub myListBox_MeasureItem(sender As Object, _
                                                     e As System.Windows.Forms.MeasureItemEventArgs) Handles Me.MeasureItem
        ' Width and height in pixels of the rectangle containing 
        ' the item in question.
        Dim g As System.Drawing.Graphics
        Dim recf As System.Drawing.SizeF
        ' Get the Graphics object.
        g = e.Graphics

        ' Measure the string.
        recf = g.MeasureString(Me.Items.Item(e.Index).ToString(), Me.Font, _
                                Me.Width - 5 _
                                - SystemInformation.VerticalScrollBarWidth)

        ' Set values to return.
        e.ItemHeight = CType(recf.Height, Integer) + 3
        ' Adds padding of 3 pixels in height and 5 in width around the measured text.
        e.ItemWidth = CType(recf.Width, Integer) + 5
    End Sub

    Private Sub myListBox_DrawItem(sender As Object, _
                                                    e As System.Windows.Forms.DrawItemEventArgs) Handles Me.DrawItem
        'Clean up
        e.DrawBackground()
        ' DrawItem can be raised with index -1 when there is no item, so only the background is
        ' drawn.
        If e.Index < 0 Then Exit Sub

        ' Set up brush
        Dim myBrush As Brush = Brushes.Black
        ' If they are selected draw a rectangle around it.
        If (e.State And DrawItemState.Selected) <> 0 Then
            ' Draw background of a rectangle into which they can put
            e.Graphics.FillRectangle(Brushes.LightCyan, e.Bounds)
        End If

        ' Draw the string in the listbox
        e.Graphics.DrawString(CType(Me.Items.Item(e.Index), String), _
                       Me.Font, myBrush, New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height))
        ' Draw a focus rectangle if the listbox has focus.
        e.DrawFocusRectangle()

    End Sub

End Class
