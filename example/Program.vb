Imports System.Drawing
Imports System.Globalization

Module Program
    Sub Main(args As String())
        ' The first argument, when given, picks the culture for resource lookups; GetCultureInfo
        ' throws on an unknown name, so a bad argument stops the program before any output.
        If args.Length > 0 Then My.Resources.Culture = CultureInfo.GetCultureInfo(args(0))
        Dim images As New Dictionary(Of String, Bitmap) From {
            {"Green", My.Resources.Green}, {"Green2", My.Resources.Green2}, {"Green3", My.Resources.Green3},
            {"Red", My.Resources.Red}, {"Red2", My.Resources.Red2}, {"Red3", My.Resources.Red3}}
        For Each image In images
            ' GetPixel(0, 0) reads the top-left pixel, so every image must be at least one pixel
            ' wide and high.
            Console.WriteLine("{0}: {1}x{2}, first pixel {3}", image.Key, image.Value.Width, image.Value.Height, image.Value.GetPixel(0, 0))
        Next
        ' Using disposes the sound stream once its length is printed.
        Using sound = My.Resources.switch_1
            Console.WriteLine("switch_1: {0} bytes", sound.Length)
        End Using
        My.MySettings.Default.Save()
        Console.WriteLine("settings synchronized: {0}", My.MySettings.Default.IsSynchronized)
    End Sub
End Module
