Imports System.Reflection
Imports System.Runtime.InteropServices

' Information about this assembly is defined by the following attributes.
' Change them to the values specific to your project.

<Assembly: AssemblyTitle("Valvadex.Netstore.Common")>
<Assembly: AssemblyDescription("")>
<Assembly: AssemblyCompany("Example Company")>
<Assembly: AssemblyProduct("Valvadex.Netstore.Common")>
<Assembly: AssemblyCopyright("Copyright © Example Company 2010")>
<Assembly: AssemblyTrademark("")>
<Assembly: AssemblyCulture("")>

<Assembly: ComVisible(False)>
<Assembly: Guid("40759b4f-113e-451d-9dfe-9c34e007380f")>

' Version information for an assembly consists of the following four values:
'
'      Major Version
'      Minor Version 
'      Build Number
'      Revision
'
' You can specify all values by your own or you can build default build and revision
' numbers with the '*' character (the default):

<Assembly: AssemblyVersion("2010.9.8.35")>
