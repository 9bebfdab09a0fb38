Option Strict Off
Option Explicit On

Imports System.Reflection

' Nom du programme et société tels que les lisent Application.ProductName (licence, messages,
' registre), Application.CompanyName et My.Application.Info.
<Assembly: AssemblyTitle("ReflexClient")>
<Assembly: AssemblyCompany("Northwind Tools")>
<Assembly: AssemblyProduct("ReflexClient")>
