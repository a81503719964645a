' Stand-in for the device's phone program: it only says that it has started.
Module cprog
    Sub Main()
        System.Console.WriteLine("cprog started")
    End Sub
End Module
