''' <summary>
''' Runs the message loop with a new PokeTEXT_Form as main window.
''' </summary>
Module Program
    Sub Main()
        Application.Run(New PokeTEXT_Form())
    End Sub
End Module
