Imports System.Reflection

' The tool bar's product name and version, which its options window and message boxes show.
<Assembly: AssemblyTitle("Selveno")>
<Assembly: AssemblyProduct("Accelerator Tool Bar")>
<Assembly: AssemblyVersion("1.0.0.0")>
<Assembly: AssemblyFileVersion("1.0.0.0")>
