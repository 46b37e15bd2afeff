Imports System.Reflection
Imports System.Runtime.InteropServices

' The program's name as My.Application.Info gives it to TimeMain (strAppTitle), the splash screen
' and the About box.
<Assembly: AssemblyTitle("DalraBex")>
<Assembly: AssemblyDescription("Time attendance")>
<Assembly: AssemblyCompany("Northwind Systems")>
<Assembly: AssemblyProduct("DalraBex")>
<Assembly: AssemblyCopyright("Copyright © 2012-2013 Northwind Systems. All rights reserved")>
<Assembly: ComVisible(False)>
