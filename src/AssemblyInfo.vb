Imports System.Reflection

<Assembly: AssemblyVersion("4.1.0.0")> 
