Option Strict Off
Option Explicit On

' General Information about an assembly is controlled through the following
' set of attributes. Change these attribute values to modify the information
' associated with an assembly.

<Assembly: System.Reflection.AssemblyTitle("BrimeTor")>
<Assembly: System.Reflection.AssemblyDescription("Sets up the Winlink radio-mail software of a station")>
<Assembly: System.Reflection.AssemblyCompany("ExampleVendor")>
<Assembly: System.Reflection.AssemblyProduct("BrimeTor")>
<Assembly: System.Reflection.AssemblyCopyright("Copyright © ExampleVendor")>
<Assembly: System.Runtime.InteropServices.ComVisible(False)>

<Assembly: System.Reflection.AssemblyVersion("1.0.0.0")>
<Assembly: System.Reflection.AssemblyFileVersion("1.0.0.0")>
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("BrimeTor.Tests")>
