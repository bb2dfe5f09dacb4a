' Stand-in for drivers\PPC5092.exe, the PP5092 USB adapter's driver installer, which cannot be had
' here. Help > Install PP5092 Drivers starts it; it only says what it is and exits.
Module Program
    Sub Main()
        Console.WriteLine("PPC5092 driver installer stand-in: no driver is installed on this machine.")
    End Sub
End Module
