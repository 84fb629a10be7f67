Imports System.Reflection

<Assembly: AssemblyTitle("JalroLia")>
<Assembly: AssemblyCompany("JalroLia")>
<Assembly: AssemblyProduct("JalroLia")>
<Assembly: AssemblyVersion("3.0.0.0")>
<Assembly: Runtime.CompilerServices.InternalsVisibleTo("JalroLia.Tests")>
