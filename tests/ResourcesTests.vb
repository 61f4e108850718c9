Imports System.Drawing
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports Xunit

Public Class ResourcesTests
    ''' <summary>
    ''' Color.FromArgb with three arguments sets alpha to 255, so these values match only fully
    ''' opaque pure green or pure red pixels.
    ''' </summary>
    Private Shared ReadOnly GreenArgb As Integer = Color.FromArgb(0, 255, 0).ToArgb()
    Private Shared ReadOnly RedArgb As Integer = Color.FromArgb(255, 0, 0).ToArgb()

    <Fact>
    Public Sub EachImageIsABitmapInTheColourItsNameSays()
        Dim images = {My.Resources.Green, My.Resources.Green2, My.Resources.Green3, My.Resources.Red, My.Resources.Red2, My.Resources.Red3}
        ' Expected colours line up with images by index: three green, then three red.
        Dim expected = {GreenArgb, GreenArgb, GreenArgb, RedArgb, RedArgb, RedArgb}
        For i = 0 To images.Length - 1
            Assert.IsType(Of Bitmap)(images(i))
            Assert.Equal(expected(i), images(i).GetPixel(0, 0).ToArgb())
        Next
    End Sub

    <Fact>
    Public Sub SwitchSoundIsAWaveStream()
        Using sound As UnmanagedMemoryStream = My.Resources.switch_1
            Dim header(11) As Byte
            ' A WAVE stream begins with "RIFF" in bytes 0 to 3, a size in bytes 4 to 7 and "WAVE"
            ' in bytes 8 to 11, so twelve bytes hold both markers.
            Assert.Equal(12, sound.Read(header, 0, 12))
            Assert.Equal("RIFF", Encoding.ASCII.GetString(header, 0, 4))
            Assert.Equal("WAVE", Encoding.ASCII.GetString(header, 8, 4))
        End Using
    End Sub

    <Fact>
    Public Sub ACultureWithoutResourcesFallsBackToTheNeutralOnes()
        Try
            My.Resources.Culture = CultureInfo.GetCultureInfo("fr-FR")
            ' The same pixels as the neutral images are expected, so a lookup under fr-FR must
            ' fall back.
            Assert.Equal(GreenArgb, My.Resources.Green.GetPixel(0, 0).ToArgb())
            Assert.Equal(RedArgb, My.Resources.Red3.GetPixel(0, 0).ToArgb())
            Assert.NotNull(My.Resources.switch_1)
        Finally
            ' Resetting in Finally keeps the shared culture from leaking into other tests when an
            ' assertion fails.
            My.Resources.Culture = Nothing
        End Try
        Assert.NotNull(My.Resources.Green2)
    End Sub

    <Fact>
    Public Sub SettingsDefaultIsOneSynchronizedInstanceThatSaves()
        Dim settings = My.MySettings.Default
        ' Assert.Same compares references, so Default must return one shared instance.
        Assert.Same(settings, My.MySettings.Default)
        Assert.True(settings.IsSynchronized)
        settings.Save()
    End Sub
End Class
