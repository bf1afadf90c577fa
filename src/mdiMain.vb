Imports System.Management   'import for the WMI windows management Instrumentation
Imports MSCommLib
Imports ScintillaNET
Imports System.Drawing.Printing

Partial Public Class mdiMain
    Inherits System.Windows.Forms.Form

End Class
