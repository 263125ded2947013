' Stand-in for Microsoft.JScript, which Mono does not ship: only the members that frmShiso calls.
' Each expression is handed on to the Jint JavaScript engine, and its value comes back as a plain
' .NET object (a Double for a number).
Namespace Vsa
  Public Class VsaEngine
    Friend ReadOnly Engine As New Jint.Engine()

    Public Shared Function CreateEngine() As VsaEngine
      Return New VsaEngine()
    End Function
  End Class
End Namespace

Public Class Eval
  Public Shared Function JScriptEvaluate(ByVal source As String, ByVal engine As Vsa.VsaEngine) As Object
    Return engine.Engine.Evaluate(source).ToObject()
  End Function
End Class
