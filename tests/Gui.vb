' Helpers for driving the main window program's windows as a user would.
Module Gui
    ' Shows a window, so that its Load runs as it does before a user sees it.
    Function Shown(Of T As {Form, New})(Optional ByVal Setup As Action(Of T) = Nothing) As T
        Dim Window As New T
        If Setup IsNot Nothing Then Setup(Window)
        Window.Show()
        Return Window
    End Function

    ' Clicks the button and closes each message box that the click shows; returns how many it showed.
    Function ClickCountingMessages(ByVal Button As Button) As Integer
        Dim Count = 0
        Using Closer As New Timer With {.Interval = 50}
            AddHandler Closer.Tick, Sub()
                                        For Each Box In Application.OpenForms.Cast(Of Form).Where(Function(F) F.GetType().Name.Contains("MessageBox")).ToList()
                                            Count += 1
                                            Box.Close()
                                        Next
                                    End Sub
            Closer.Start()
            Button.PerformClick()
        End Using
        Return Count
    End Function
End Module
