''' <summary>
''' Code-behind for one day cell, whose number label, background and stacked text rows GetMonth
''' sets.
''' </summary>
Public Class DayBoxControl


End Class
