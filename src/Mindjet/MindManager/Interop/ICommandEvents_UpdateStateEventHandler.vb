' Delegate for the command UpdateState event; both Boolean arguments pass by reference in and out,
' so a handler reports the enabled and checked state by assigning them.
Imports System.Runtime.InteropServices

Namespace Mindjet.MindManager.Interop

    <TypeIdentifier("1e1d4af9-6640-49c1-a33b-8ce8b47c9785", "Mindjet.MindManager.Interop.ICommandEvents_UpdateStateEventHandler")> _
    Public Delegate Sub ICommandEvents_UpdateStateEventHandler(<[In](), Out()> ByRef pEnabled As Boolean, <[In](), Out()> ByRef pChecked As Boolean)

End Namespace
