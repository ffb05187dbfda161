Imports System.Reflection
Imports System.Runtime.CompilerServices

<Assembly: AssemblyTitle("A Real Budget")>
<Assembly: AssemblyProduct("A Real Budget")>
<Assembly: AssemblyCopyright("Copyright © welsaTia")>
<Assembly: AssemblyVersion("1.0.0.0")>
<Assembly: AssemblyFileVersion("1.0.0.0")>
<Assembly: InternalsVisibleTo("ARealBudget.Tests")>
