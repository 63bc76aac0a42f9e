' Parameterless delegate type for the command Click event, matched by TypeIdentifier to the
' embedded COM type by scope GUID and name.
Imports System.Runtime.InteropServices

Namespace Mindjet.MindManager.Interop

    <TypeIdentifier("1e1d4af9-6640-49c1-a33b-8ce8b47c9785", "Mindjet.MindManager.Interop.ICommandEvents_ClickEventHandler")> _
    Public Delegate Sub ICommandEvents_ClickEventHandler()

End Namespace
