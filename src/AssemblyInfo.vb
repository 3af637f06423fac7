Imports System.Reflection

<Assembly: AssemblyVersion("4.1.0.0")> 
<Assembly: AssemblyTitle("FenlaBex")>
<Assembly: AssemblyDescription("GST records for a small business")>
<Assembly: AssemblyCompany("FenlaBex")>
<Assembly: AssemblyProduct("FenlaBex")>
<Assembly: AssemblyCopyright("Copyright ©")>
<Assembly: AssemblyFileVersion("4.1.0.0")>
<Assembly: Runtime.CompilerServices.InternalsVisibleTo("FenlaBex.Tests")>
