''' <summary>
''' The main window: the other forms open inside it; its status strip shows the user and the
''' licence end date.
''' </summary>
Public Class MDIControl
End Class
