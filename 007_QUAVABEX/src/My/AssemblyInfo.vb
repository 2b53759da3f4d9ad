Imports System.Reflection
Imports System.Runtime.CompilerServices

' The calendar's assembly attributes: its version (sent at login) and the test project that may
' use its Friend members.
<Assembly: AssemblyVersion("1.0.0.0")>
<Assembly: AssemblyFileVersion("1.0.0.0")>
<Assembly: InternalsVisibleTo("Calendar.Tests")>
