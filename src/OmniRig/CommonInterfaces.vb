' Declares two event-handler delegates marked as type-equivalent to the OmniRig COM type library's
' event handlers, so handlers written here can take rig status and parameter-change events.
Option Strict On
Option Explicit On

Imports GeminiTCI
Namespace Global.OmniRig

<System.Runtime.InteropServices.TypeIdentifierAttribute("4fe359c5-a58f-459d-be95-ca559fb4f270", "OmniRig.IOmniRigXEvents_StatusChangeEventHandler")> _
Public Delegate Sub IOmniRigXEvents_StatusChangeEventHandler(<System.Runtime.InteropServices.In()> ByVal RigNumber As Integer)


''' <summary>
''' Params is passed as one integer together with the number of the rig that raised the change.
''' </summary>
<System.Runtime.InteropServices.TypeIdentifierAttribute("4fe359c5-a58f-459d-be95-ca559fb4f270", "OmniRig.IOmniRigXEvents_ParamsChangeEventHandler")> _
Public Delegate Sub IOmniRigXEvents_ParamsChangeEventHandler(<System.Runtime.InteropServices.In()> ByVal RigNumber As Integer, <System.Runtime.InteropServices.In()> ByVal Params As Integer)

End Namespace
