Option Strict Off
Option Explicit On

Namespace AlphaLocal
    
End Namespace
