' Option Strict Off allows late binding and implicit narrowing conversions; the class declares no
' members.
Option Strict Off
Option Explicit On
Public Class FormPLZ_Migration
End Class
