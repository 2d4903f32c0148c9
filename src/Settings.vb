' Empty settings class with only a public constructor and no state.
Option Explicit On
Option Strict On

Public Class Settings

    'public constructor.
    <DebuggerNonUserCode()>
    Public Sub New()

    End Sub



End Class
