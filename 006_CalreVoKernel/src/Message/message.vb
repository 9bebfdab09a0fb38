Imports CalreVo.Kernel
Namespace Global.Message
End Namespace
