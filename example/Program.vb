''' <summary>
''' Builds a table from key=value arguments, assigns it to Config and prints every entry.
''' </summary>
Module Program
    Sub Main(args As String())
        SubscribeToPropertyChanged(Sub(name, value) Console.WriteLine($"{name} changed"))
        Dim table As New Dictionary(Of String, Object)
        For Each arg In args
            Dim parts = arg.Split("="c, 2)
            table(parts(0)) = parts(1)
        Next
        Config = table
        ' Reassigning the same table raises no second change notice.
        Config = table
        For Each entry In Config
            Console.WriteLine($"{entry.Key}={entry.Value}")
        Next
    End Sub
End Module
