' A stand-in for the Windows print path (a printer device context measured in hundredths of an
' inch) on this machine: Mono prints through libgdiplus' PostScript surface, where lines follow the
' page unit but text is placed and sized as if the unit were the point, so every string lands 100/72
' times too far out and too large. Drawing in points scaled by 72/100 puts both where the program
' means them. The program's print buttons print through it.
Imports System.Drawing
Imports System.Drawing.Printing

Public Class PostScriptPrintController
    Inherits StandardPrintController

    Public Overrides Function OnStartPage(ByVal document As PrintDocument, ByVal e As PrintPageEventArgs) As Graphics
        Dim g As Graphics = MyBase.OnStartPage(document, e)
        g.PageUnit = GraphicsUnit.Point
        g.ResetTransform()
        g.ScaleTransform(0.72F, 0.72F)
        Return g
    End Function
End Class
