''' <summary>
''' Checks the typed readers in Registry against one value named "Value" under the settings key. The
''' constructor clears that key, and xUnit builds a new instance for each case, so every case starts
''' with nothing stored. Store writes the case's value unless it is Nothing. Each theory then
''' compares the reader's result with what stays stored: a missing or non-numeric value falls back
''' to the default, which is written back (for example "abc" becomes 1 or 15), while a stored number
''' is read as it is and a stored 7 reads back as the text "7".
''' </summary>
Public Class RegistryTests

    Public Sub New()
        ClearSettings()
    End Sub

    ''' <summary>Stores value under "Value" unless it is Nothing.</summary>
    Private Sub Store(ByVal value As Object)
        If value IsNot Nothing Then Settings().SetValue("Value", value)
    End Sub

    <Theory>
    <InlineData(Nothing, True, True, 1)>
    <InlineData(Nothing, False, False, 0)>
    <InlineData(0, True, False, 0)>
    <InlineData(1, False, True, 1)>
    <InlineData(7, False, True, 1)>
    <InlineData("abc", True, True, 1)>
    Public Sub BoolReadsZeroAsFalseAndAnyOtherNumberAsTrue(ByVal stored As Object, ByVal defaultValue As Boolean, ByVal expected As Boolean, ByVal storedAfter As Object)
        Store(stored)
        Assert.Equal(expected, Registry.GetRegValueBool("Value", defaultValue))
        Assert.Equal(storedAfter, Settings().GetValue("Value"))
    End Sub

    <Theory>
    <InlineData(Nothing, 15, 15)>
    <InlineData(42, 15, 42)>
    <InlineData("abc", 15, 15)>
    Public Sub IntReadsAnyNumberAndOtherwiseWritesTheDefault(ByVal stored As Object, ByVal defaultValue As Integer, ByVal expected As Integer)
        Store(stored)
        Assert.Equal(expected, Registry.GetRegValueInt("Value", defaultValue))
        Assert.Equal(expected.ToString, Settings().GetValue("Value").ToString)
    End Sub

    <Theory>
    <InlineData(Nothing, "\a.wav")>
    <InlineData(7, "7")>
    Public Sub StringReturnsAnyStoredKindAsText(ByVal stored As Object, ByVal expected As String)
        Store(stored)
        Assert.Equal(expected, Registry.GetRegValueString("Value", "\a.wav"))
        Assert.Equal(expected, Settings().GetValue("Value").ToString)
    End Sub

End Class
