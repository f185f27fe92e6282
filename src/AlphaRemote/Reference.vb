Option Strict Off
Option Explicit On

Namespace AlphaRemote
    
End Namespace
