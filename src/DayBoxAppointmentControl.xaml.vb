' Code-behind for the text row that GetMonth fills and colours.
Imports System.Windows
Imports System.Windows.Controls
Public Class DayBoxAppointmentControl

End Class
