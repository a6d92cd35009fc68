' Defines part of a Windows Forms form that carries a block of Boolean flags, a constructor and
' the disposal override. Each form instance gets its own set of flags, all starting at False, and
' nothing in this part reads or writes them after that. The constructor builds the form through
' InitializeComponent. Dispose releases the form's component container before handing off to the
' base Form, so owned components are freed before the form's own handle and controls.
Partial Public Class view_menu
    Inherits Form

    ' ******************************************************** variabili *******************************************************
    Dim AGG1 As Boolean = False
    ''' <summary>
    ''' Each flag starts False and is per-instance, so a newly constructed form never inherits
    ''' values from an earlier one. The numbering runs AGG1 to AGG126 but goes from AGG53 straight
    ''' to AGG56, so any loop or lookup that builds these names from numbers must skip 54 and 55.
    ''' </summary>
    Dim AGG2 As Boolean = False
    Dim AGG3 As Boolean = False
    Dim AGG4 As Boolean = False
    Dim AGG5 As Boolean = False
    Dim AGG6 As Boolean = False
    Dim AGG7 As Boolean = False
    Dim AGG8 As Boolean = False
    Dim AGG9 As Boolean = False
    Dim AGG10 As Boolean = False
    Dim AGG11 As Boolean = False
    Dim AGG12 As Boolean = False
    Dim AGG13 As Boolean = False
    Dim AGG14 As Boolean = False
    Dim AGG15 As Boolean = False
    Dim AGG16 As Boolean = False
    Dim AGG17 As Boolean = False
    Dim AGG18 As Boolean = False
    Dim AGG19 As Boolean = False
    Dim AGG20 As Boolean = False
    Dim AGG21 As Boolean = False
    Dim AGG22 As Boolean = False
    Dim AGG23 As Boolean = False
    Dim AGG24 As Boolean = False
    Dim AGG25 As Boolean = False
    Dim AGG26 As Boolean = False
    Dim AGG27 As Boolean = False
    Dim AGG28 As Boolean = False
    Dim AGG29 As Boolean = False
    Dim AGG30 As Boolean = False
    Dim AGG31 As Boolean = False
    Dim AGG32 As Boolean = False
    Dim AGG33 As Boolean = False
    Dim AGG34 As Boolean = False
    Dim AGG35 As Boolean = False
    Dim AGG36 As Boolean = False
    Dim AGG37 As Boolean = False
    Dim AGG38 As Boolean = False
    Dim AGG39 As Boolean = False
    Dim AGG40 As Boolean = False
    Dim AGG41 As Boolean = False
    Dim AGG42 As Boolean = False
    Dim AGG43 As Boolean = False
    Dim AGG44 As Boolean = False
    Dim AGG45 As Boolean = False
    Dim AGG46 As Boolean = False
    Dim AGG47 As Boolean = False
    Dim AGG48 As Boolean = False
    Dim AGG49 As Boolean = False
    Dim AGG50 As Boolean = False
    Dim AGG51 As Boolean = False
    Dim AGG52 As Boolean = False
    Dim AGG53 As Boolean = False
    Dim AGG56 As Boolean = False
    Dim AGG57 As Boolean = False
    Dim AGG58 As Boolean = False
    Dim AGG59 As Boolean = False
    Dim AGG60 As Boolean = False
    Dim AGG61 As Boolean = False
    Dim AGG62 As Boolean = False
    Dim AGG63 As Boolean = False
    Dim AGG64 As Boolean = False
    Dim AGG65 As Boolean = False
    Dim AGG66 As Boolean = False
    Dim AGG67 As Boolean = False
    Dim AGG68 As Boolean = False
    Dim AGG69 As Boolean = False
    Dim AGG70 As Boolean = False
    Dim AGG71 As Boolean = False
    Dim AGG72 As Boolean = False
    Dim AGG73 As Boolean = False
    Dim AGG74 As Boolean = False
    Dim AGG75 As Boolean = False
    Dim AGG76 As Boolean = False
    Dim AGG77 As Boolean = False
    Dim AGG78 As Boolean = False
    Dim AGG79 As Boolean = False
    Dim AGG80 As Boolean = False
    Dim AGG81 As Boolean = False
    Dim AGG82 As Boolean = False
    Dim AGG83 As Boolean = False
    Dim AGG84 As Boolean = False
    Dim AGG85 As Boolean = False
    Dim AGG86 As Boolean = False
    Dim AGG87 As Boolean = False
    Dim AGG88 As Boolean = False
    Dim AGG89 As Boolean = False
    Dim AGG90 As Boolean = False
    Dim AGG91 As Boolean = False
    Dim AGG92 As Boolean = False
    Dim AGG93 As Boolean = False
    Dim AGG94 As Boolean = False
    Dim AGG95 As Boolean = False
    Dim AGG96 As Boolean = False
    Dim AGG97 As Boolean = False
    Dim AGG98 As Boolean = False
    Dim AGG99 As Boolean = False
    Dim AGG100 As Boolean = False
    Dim AGG101 As Boolean = False
    Dim AGG102 As Boolean = False
    Dim AGG103 As Boolean = False
    Dim AGG104 As Boolean = False
    Dim AGG105 As Boolean = False
    Dim AGG106 As Boolean = False
    Dim AGG107 As Boolean = False
    Dim AGG108 As Boolean = False
    Dim AGG109 As Boolean = False
    Dim AGG110 As Boolean = False
    Dim AGG111 As Boolean = False
    Dim AGG112 As Boolean = False
    Dim AGG113 As Boolean = False
    Dim AGG114 As Boolean = False
    Dim AGG115 As Boolean = False
    Dim AGG116 As Boolean = False
    Dim AGG117 As Boolean = False
    Dim AGG118 As Boolean = False
    Dim AGG119 As Boolean = False
    Dim AGG120 As Boolean = False
    Dim AGG121 As Boolean = False
    Dim AGG122 As Boolean = False
    Dim AGG123 As Boolean = False
    Dim AGG124 As Boolean = False
    Dim AGG125 As Boolean = False
    Dim AGG126 As Boolean = False
    ' ***************************************************** end variabili ******************************************************

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The attribute lets the debugger step over this method as non-user code. The method follows
    ''' the standard designer disposal pattern: it releases owned components only on an explicit
    ''' dispose, then always delegates to Form.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure MyBase.Dispose still runs when components.Dispose throws, so the
        ' base form's resources are released in either case.
        Try
            ' disposing is False when the call comes from finalization, where other managed
            ' objects may already be finalized and must not be touched. components stays Nothing
            ' when the form has no container-owned components, and the Nothing check avoids a
            ' NullReferenceException in that case.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The same disposing value is passed on so the base Form makes the same
            ' managed-versus-finalizer decision.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
