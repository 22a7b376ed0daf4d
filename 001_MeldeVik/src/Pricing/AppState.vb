Imports MeldeVik
Namespace Global.Pricing
Module AppState

    Public Bindings As New BindingSource


    Public SqlText As String
    Public ActiveFactor As MeldeVik.cFactor
    ''' <summary>
    ''' Captured once, on first use of this module; a later new instance of FrmPpal isn't reflected.
    ''' </summary>
    Public MainForm As Form = FrmPpal

    ''' <summary>
    ''' Success, danger and info theme colours, in that order.
    ''' </summary>
    Public PrimaryColor As Color = Color.FromArgb(92, 184, 92)
    Public SecondaryColor As Color = Color.FromArgb(217, 83, 79)
    Public TertiaryColor As Color = Color.FromArgb(0, 179, 255)

    Public FixedFormat As String = "T" & "a" & "p" & "p"
    Public FactorFormat As String = "T" & "a" & "p" & "p"
    Public AmountFormat As String = "T" & "a" & "p" & "p"

End Module
End Namespace
