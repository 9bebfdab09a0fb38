Imports System
Imports System.Windows.Forms
Imports Microsoft.VisualBasic
Imports System.Reflection
Imports System.Resources
Imports System.Management


<Assembly: CLSCompliant(True)> 

Namespace My.Resources
End Namespace
