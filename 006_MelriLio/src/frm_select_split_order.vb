''' <summary>
''' Chooser of the bill a split line goes to: the caller fills FlowLayoutPanel1 with one button
''' per other bill; a button's own handler does the move and closes the box.
''' </summary>
Public Class frm_select_split_order
End Class
