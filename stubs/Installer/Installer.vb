' Stand-in for the product's installer, which the stand-in server hands out: run, it says that it ran and from where.
Module Installer
    Sub Main()
        Console.WriteLine("Stand-in installer ran from " & Reflection.Assembly.GetExecutingAssembly().Location)
    End Sub
End Module
