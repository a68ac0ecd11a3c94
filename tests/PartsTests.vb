' The forms share one X display, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Lead and Vowel are one above the Unicode syllable-decomposition indexes (가 is lead 0, vowel 0
''' there), while Tail equals its index, with 0 for no final; 힣, the last syllable, reaches the top
''' of each range.
''' </summary>
Public Class QUANOZOHanJamoCharTests
    <Theory>
    <InlineData("가", "ga", "ka", "ca", 1, 1, 0)>
    <InlineData("힣", "hih", "hih", "hih", 19, 21, 27)>
    <InlineData("앙", "ang", "ang", "ang", 12, 1, 21)>
    Public Sub SplitsTheSyllableAndReadsItInEachScheme(ByVal syllable As String, ByVal revised As String, ByVal mccune As String, ByVal vietnamese As String, ByVal lead As Integer, ByVal vowel As Integer, ByVal tail As Integer)
        ' AscW gives the code point, since each syllable here is a single UTF-16 unit.
        Dim jamo As New QUANOZOHanJamoChar(AscW(syllable))
        Assert.Equal(revised, jamo.Roman_Ro)
        Assert.Equal(mccune, jamo.Roman_Mr)
        Assert.Equal(vietnamese, jamo.Roman_Vi)
        Assert.Equal(lead, jamo.Lead)
        Assert.Equal(vowel, jamo.Vowel)
        Assert.Equal(tail, jamo.Tail)
    End Sub
End Class

Public Class ShortStringDictionaryTests
    <Fact>
    Public Sub AddsReadsReplacesAndRemoves()
        Dim table As New ShortStringDictionary
        table.Add("kim", "gimchi")
        Assert.True(table.Contains("kim"))
        Assert.Equal("gimchi", table("kim"))
        table("kim") = "kimchi"
        Assert.Equal("kimchi", table("kim"))
        table.Remove("kim")
        Assert.False(table.Contains("kim"))
        ' Reading a removed key returns Nothing rather than throwing.
        Assert.Null(table("kim"))
    End Sub

    <Fact>
    Public Sub KeepsKeysToFiveAndValuesToTwentyCharacters()
        ' Five key characters and twenty value characters are accepted inclusive; one more throws
        ' ArgumentException, and the last two assertions show no rejected Add or set changed the
        ' stored entry or the count.
        Dim table As New ShortStringDictionary
        table.Add("12345", New String("v"c, 20))
        Assert.Throws(Of ArgumentException)(Sub() table.Add("123456", "v"))
        Assert.Throws(Of ArgumentException)(Sub() table.Add("k", New String("v"c, 21)))
        Assert.Throws(Of ArgumentException)(Sub() table("123456") = "v")
        Assert.Throws(Of ArgumentException)(Sub() table("12345") = New String("w"c, 21))
        Assert.Equal(New String("v"c, 20), table("12345"))
        Assert.Equal(1, table.Count)
    End Sub
End Class

Public Class StartUpTests
    <Fact>
    Public Sub ReturnsAtOnceWhileAnotherLaunchHoldsTheMutex()
        Dim created As Boolean
        ' created confirms this test owns the named mutex, and with it held Main must return
        ' without opening a form.
        Using held As New Mutex(True, "3af65962-66bf-4135-bc5a-b0f989d8e665", created)
            Assert.True(created)
            StartUp.Main()
            Assert.Equal(0, Application.OpenForms.Count)
        End Using
    End Sub
End Class

Public Class Form2Tests
    <Fact>
    Public Sub ShowsTheProgramsProductVersion()
        ' Using disposes the form even when the assertion fails.
        Using about As New Form2
            about.Show()
            Assert.Equal("Version: 1.0.0", about.Label2.Text)
        End Using
    End Sub
End Class
