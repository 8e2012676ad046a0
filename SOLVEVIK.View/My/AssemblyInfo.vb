Imports System.Reflection

<Assembly: AssemblyTitle("SOLVEVIK")>
<Assembly: AssemblyDescription("Fan selection")>
<Assembly: AssemblyCompany("Example Company")>
<Assembly: AssemblyProduct("SOLVEVIK")>
<Assembly: AssemblyCopyright("Copyright © Example Company")>
<Assembly: AssemblyVersion("4.0.0.274")>
<Assembly: AssemblyFileVersion("4.0.0.274")>
