Imports CalreVo.Kernel
Namespace Global.Type699
End Namespace
