Imports System.Reflection
Imports System.Runtime.InteropServices

<Assembly: AssemblyTitle("RunScript")>
<Assembly: AssemblyDescription("Runs a site's compiled run-time script")>
<Assembly: AssemblyCompany("")>
<Assembly: AssemblyProduct("RunScript")>
<Assembly: AssemblyCopyright("Copyright ©")>
<Assembly: AssemblyTrademark("")>

<Assembly: ComVisible(False)>

<Assembly: AssemblyVersion("1.0.0.0")>
<Assembly: AssemblyFileVersion("1.0.0.0")>
