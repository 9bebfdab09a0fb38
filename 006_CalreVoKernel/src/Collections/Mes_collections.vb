Imports CalreVo.Kernel
Imports System
Namespace Global.Collections
End Namespace
