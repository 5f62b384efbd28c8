''' <summary>
''' Runs a blank form whose Load shows SignUp, owned by it.
''' </summary>
Module Start

    Public Sub Main()
        Dim caller As New Form
        AddHandler caller.Load, Sub() Call New SignUp(caller).Show(caller)
        Application.Run(caller)
    End Sub

End Module
