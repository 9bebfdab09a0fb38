Imports System
Imports System.Windows.Forms
Imports System.ComponentModel


Imports VSCtl7cs
Imports CalreVo.Controls

Imports VSCtl7
Imports VSDoc7


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region


End Class
