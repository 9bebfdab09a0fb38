Option Strict Off
Option Explicit On

Imports System.Reflection

' Société et produit que lisent Application.CompanyName et Application.ProductName : les
' réglages (registre, databases.cfg) de l'administration sont ceux que lit le programme client.
<Assembly: AssemblyTitle("AdminReflexClient")>
<Assembly: AssemblyCompany("Northwind Tools")>
<Assembly: AssemblyProduct("ReflexClient")>
