''' <summary>
''' Starts the program by running MainForm until that form is closed.
''' </summary>
Module Program
   Public Sub Main()
      Application.Run(New MainForm())
   End Sub
End Module
