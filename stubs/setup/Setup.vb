' Stand-in for the program's installer, which is not part of this repository: it creates the
' registry key HKEY_LOCAL_MACHINE\Software\LORVONEX\MOS\Excel2010 that LoadData needs before the
' program starts. (The question workbooks it would put beside the exe are the Excel stand-in's
' business: Workbooks.Open needs no file.)
Module Setup
    Sub Main()
        Microsoft.Win32.Registry.LocalMachine.CreateSubKey("Software\LORVONEX\MOS\Excel2010").Close()
        Console.WriteLine("HKEY_LOCAL_MACHINE\Software\LORVONEX\MOS\Excel2010 created")
    End Sub
End Module
