Imports System.Reflection

' The version, copyright and company that frmLogin's designer text shows.
<Assembly: AssemblyTitle("WMS RF3")>
<Assembly: AssemblyProduct("WMS RF3")>
<Assembly: AssemblyCompany("CYSAZO Solutions Pte Ltd")>
<Assembly: AssemblyCopyright("Copyright 2008")>
<Assembly: AssemblyVersion("3.1.26.0")>
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("WMSRF3.Tests")>
