' Declares shared jagged Double tables on a partial class; none has an initializer here, so each
' holds Nothing until assigned.
Namespace RALLATIX.[Const]
	Partial Public Class WindDruck
		''' <summary>
		''' Each row is its own array, so row lengths may differ.
		''' </summary>
		Public Shared Satteldach1 As Double()()
		Public Shared Pultdach1 As Double()()
		Public Shared Satteldach2 As Double()()
		Public Shared Pultdach2 As Double()()
		Public Shared Satteldach3 As Double()()
		Public Shared Pultdach3 As Double()()
		Public Shared Kraftbeiwert As Double()()
		Public Shared ZoneA As Double()()
		Public Shared ZoneB As Double()()
		Public Shared ZoneC As Double()()
	End Class
End Namespace
