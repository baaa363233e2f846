Imports Xunit

''' <summary>
''' clsLicenseVer01's length check and six rules, each with a key that passes it and one that
''' fails it. Every key starts as twenty zeros, which pass only the length check, and sets just the
''' positions of the rule under test, so none of them passes all seven checks.
''' </summary>
Public Class LicenseRuleTests

    ''' <summary>Twenty zeros with the given (position, character) pairs set.</summary>
    Private Shared Function KeyWith(ParamArray places() As Object) As String
        Dim key = New String("0"c, 20).ToCharArray()
        For i = 0 To places.Length - 1 Step 2
            key(CInt(places(i)) - 1) = CStr(places(i + 1))(0)
        Next
        Return New String(key)
    End Function

    ''' <summary>Stores the key as the program does and lets CheckProductKey load it.</summary>
    Private Shared Function Loaded(key As String) As clsLicenseVer01
        SaveSetting("FENROVAN FoFiPrint", "Configuration", "ProductKey", key)
        Dim license As New clsLicenseVer01
        Assert.False(license.CheckProductKey())
        Return license
    End Function

    <Fact>
    Public Sub KeyLengthMustBeTwenty()
        Assert.True(Loaded(KeyWith()).TestKeyLength())
        Assert.False(Loaded(KeyWith().Substring(1)).TestKeyLength())
    End Sub

    <Fact>
    Public Sub Rule01WantsExactlyTwoCapitalsAtPositions3_7_8_13()
        Assert.True(Loaded(KeyWith(3, "A", 13, "B")).TestRule01())
        Assert.False(Loaded(KeyWith(3, "A", 7, "B", 8, "C")).TestRule01())
        Assert.False(Loaded(KeyWith(3, "A", 13, "b")).TestRule01())
    End Sub

    <Fact>
    Public Sub Rule02WantsPositions1_11_14InEitherRange()
        Assert.True(Loaded(KeyWith(1, "1", 11, "5", 14, "0")).TestRule02())
        Assert.True(Loaded(KeyWith(1, "4", 11, "0", 14, "0")).TestRule02())
        Assert.False(Loaded(KeyWith(1, "2", 11, "0", 14, "0")).TestRule02())
        Assert.False(Loaded(KeyWith(1, "1", 11, "A", 14, "0")).TestRule02())
    End Sub

    <Fact>
    Public Sub Rule03WantsPositions5_10_16InTheRangeThatPositions1_11_14Choose()
        Assert.True(Loaded(KeyWith(5, "1", 10, "5", 16, "0")).TestRule03())
        Assert.False(Loaded(KeyWith(5, "1", 10, "7", 16, "0")).TestRule03())
        Assert.True(Loaded(KeyWith(1, "4", 5, "7")).TestRule03())
        Assert.False(Loaded(KeyWith(1, "4", 5, "1", 10, "5")).TestRule03())
    End Sub

    <Fact>
    Public Sub Rule04WantsExactlyTwoCapitalsAtPositions2_4_9_12()
        Assert.True(Loaded(KeyWith(2, "A", 12, "B")).TestRule04())
        Assert.False(Loaded(KeyWith(2, "A")).TestRule04())
    End Sub

    <Fact>
    Public Sub Rule05WantsPositions6_15_17Above846()
        Assert.True(Loaded(KeyWith(6, "9")).TestRule05())
        Assert.False(Loaded(KeyWith(6, "8", 15, "4", 17, "6")).TestRule05())
    End Sub

    <Fact>
    Public Sub Rule06WantsExactlyOneCapitalInTheLastThree()
        Assert.True(Loaded(KeyWith(20, "Z")).TestRule06())
        Assert.False(Loaded(KeyWith(18, "A", 19, "B")).TestRule06())
    End Sub

End Class
