Imports CalmeVio

<Collection("Forms")>
Public Class EntryBoxTests
    <Fact>
    Public Sub ÉVálido_AcceptsDigitsAndOneSeparatorOfEitherKind()
        UI.Run(Sub()
                   ' An empty string is refused, a single dot or comma is taken as a decimal
                   ' separator, and two separators or a minus sign are refused.
                   Assert.False(ÉVálido(""))
                   Assert.True(ÉVálido("1869"))
                   Assert.True(ÉVálido("3.1"))
                   Assert.True(ÉVálido("3,1"))
                   Assert.False(ÉVálido("1.2,3"))
                   Assert.False(ÉVálido("-1"))
               End Sub)
    End Sub

    <Fact>
    Public Sub CorrigeDecSep_TurnsTheWrongSeparatorIntoTheCulturesOne()
        UI.Run(Sub()
                   ' The number is built with the separator the culture does not use, so
                   ' CorrigeDecSep must change S in place, which for a String argument means
                   ' ByRef.
                   Dim S As String = "1869" & WrongDecSep & "25"
                   CorrigeDecSep(S)
                   Assert.Equal("1869" & DecSep & "25", S)
                   Assert.NotEqual(DecSep, WrongDecSep)
               End Sub)
    End Sub
End Class
