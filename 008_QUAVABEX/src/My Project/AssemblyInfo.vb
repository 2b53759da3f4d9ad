Imports System.Reflection
Imports System.Runtime.InteropServices

<Assembly: AssemblyTitle("Oadbook")>
<Assembly: AssemblyDescription("Phone book client")>
<Assembly: AssemblyProduct("Office Accelerator Phone Book")>
<Assembly: ComVisible(False)>
<Assembly: AssemblyVersion("1.0.0.1")>
<Assembly: AssemblyFileVersion("1.0.0.1")>
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("PhoneBook.Tests")>
