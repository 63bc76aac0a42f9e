' Boundary outline shapes, numbered from 1 with no zero member, so a variable left at its default
' value of 0 holds no named shape.
Imports System.Runtime.InteropServices

Namespace Mindjet.MindManager.Interop

    <TypeIdentifier("1e1d4af9-6640-49c1-a33b-8ce8b47c9785", "Mindjet.MindManager.Interop.MmBoundaryShape")> _
    Public Enum MmBoundaryShape
        ' Non-summary shapes
        mmBoundaryShapeLines = 1
        mmBoundaryShapeZigzag = 2
        mmBoundaryShapeScallops = 3
        mmBoundaryShapeWaves = 4
        mmBoundaryShapeCurvedLine = 5
        mmBoundaryShapeRectangle = 6
        mmBoundaryShapeCurvedRectangle = 7

        ' Summary shapes
        mmBoundaryShapeSummaryElbow = 8
        mmBoundaryShapeSummaryShearedElbow = 9
        mmBoundaryShapeSummaryArc = 10
        mmBoundaryShapeSummaryCurve = 11
    End Enum

End Namespace
