' Tries each job of the AccComm library through its public calls and prints what each returns.
' Usage: AccCommExample.exe [program to open] [exe to find] [window title to find] [command for the servers]
Module Program
    Sub Main(args As String())
        Dim a = args.Concat({"uname", "AccCommExample.exe", "Phone Book", "GETSTATUS"}.Skip(args.Length)).ToArray()
        Console.WriteLine("ShellExecuteOpen " & a(0) & ": " & ShellExecuteOpen(a(0), "", IO.Path.GetTempPath(), True, 1000))
        Console.WriteLine("FindAppByExe " & a(1) & ": " & FindAppByExe(a(1), True))
        Console.WriteLine("FindAppByTitle " & a(2) & ": " & FindAppByTitle(a(2), True))
        Console.WriteLine("ExecuteCommandAPI phone book " & a(3) & ": " & ExecuteCommandAPI("oapbserver", "msword", a(3)))
        Console.WriteLine("ExecuteCommand calendar " & a(3) & ": " & ExecuteCommand("oacalserver", "msword", a(3), "api"))
        Dim dStart = Now
        SleepMe(300)
        Console.WriteLine("SleepMe 300: slept " & CInt((Now - dStart).TotalMilliseconds) & " ms")
        ActivateMe()
        Console.WriteLine("ActivateMe: returned")
        Console.WriteLine("ExportMe TestMe(1,2) " & AccCommExport.ExportMe.TestMe(1, 2) & ", TestExport(1,2) " & AccCommExport.ExportMe.TestExport(1, 2) & ", sTestExport(a,b) " & AccCommExport.ExportMe.sTestExport("a", "b"))
    End Sub
End Module
