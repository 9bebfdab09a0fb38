Option Strict Off
Option Explicit On

Imports System.Reflection

' Nom du programme tel que le lisent Application.ProductName (licence, messages) et
' My.Application.Info.
<Assembly: AssemblyTitle("ReflexClient")>
<Assembly: AssemblyProduct("ReflexClient")>
