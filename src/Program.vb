Imports MicroFour.StrataFrame.Data

''' <summary>
''' The start: sets the data connections from the saved connection string, asking for one when
''' none is saved, and runs the editor.
''' </summary>
Module Program

    <STAThread()>
    Sub Main()
        Application.EnableVisualStyles()
        ConnectionManager.SetConnections()
        Application.Run(New SecurityMain)
    End Sub

End Module
