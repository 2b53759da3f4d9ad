Imports System.Reflection
Imports System.Runtime.CompilerServices

' The calendar's assembly attributes: its product name (the window title, which the tool bar, the
' phone book and a second start look it up by), its version (sent at login) and the test project
' that may use its Friend members.
<Assembly: AssemblyTitle("oacal")>
<Assembly: AssemblyProduct("Office Accelerator Calendar")>
<Assembly: AssemblyVersion("1.0.0.0")>
<Assembly: AssemblyFileVersion("1.0.0.0")>
<Assembly: InternalsVisibleTo("Calendar.Tests")>
