Imports System.Reflection

'
'General Information about an assembly is controlled through the following 
'set of attributes. Change these attribute values to modify the information
'associated with an assembly.
'
' Review the values of the assembly attributes

<Assembly: AssemblyTitle("NetResize")>
<Assembly: AssemblyDescription("")>
<Assembly: AssemblyCompany("BrareVia")>
<Assembly: AssemblyProduct("NetResize")>
<Assembly: AssemblyCopyright("Copyright (c) 2017 BRAREVIA")>
<Assembly: AssemblyTrademark("")>
<Assembly: AssemblyCulture("")>
<Assembly: Runtime.CompilerServices.InternalsVisibleTo("Tests")>

' Version information for an assembly consists of the following four values:
'
'      Major Version
'      Minor Version
'      Build Number
'      Revision
'
' You can specify all the values or you can default the Build and Revision Numbers
' by using the '*' as shown below:
' <Assembly: AssemblyVersion("0.0.*")>
<Assembly: AssemblyVersion("2.0.2734.31424")>
