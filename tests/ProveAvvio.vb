Imports System.Linq
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions

''' <summary>
''' The program started as a user starts it: the built exe under mono with an extract on the
''' command line, on the tests' display, with a throwaway HOME. The window is found with xwininfo;
''' its pixels are read, and keys pressed, through the X server (XTEST), as the keyboard does.
''' </summary>
Public Class ProveAvvio

    <DllImport("libX11.so.6")> Private Shared Function XOpenDisplay(Nome As IntPtr) As IntPtr
    End Function
    <DllImport("libX11.so.6")> Private Shared Function XCloseDisplay(D As IntPtr) As Integer
    End Function
    <DllImport("libX11.so.6")> Private Shared Function XDefaultRootWindow(D As IntPtr) As IntPtr
    End Function
    <DllImport("libX11.so.6")> Private Shared Function XGetImage(D As IntPtr, Finestra As IntPtr, X As Integer, Y As Integer, W As UInteger, H As UInteger, Piani As IntPtr, Formato As Integer) As IntPtr
    End Function
    <DllImport("libX11.so.6")> Private Shared Function XGetPixel(Immagine As IntPtr, X As Integer, Y As Integer) As IntPtr
    End Function
    <DllImport("libX11.so.6")> Private Shared Function XDestroyImage(Immagine As IntPtr) As Integer
    End Function
    <DllImport("libX11.so.6")> Private Shared Function XKeysymToKeycode(D As IntPtr, Simbolo As IntPtr) As Byte
    End Function
    <DllImport("libX11.so.6")> Private Shared Function XFlush(D As IntPtr) As Integer
    End Function
    <DllImport("libXtst.so.6")> Private Shared Function XTestFakeKeyEvent(D As IntPtr, Codice As UInteger, Premuto As Integer, Attesa As IntPtr) As Integer
    End Function

    ''' <summary>Starts the program on Nome with a new HOME, waits up to 60 s for a window titled Nome
    ''' and hands Azione that HOME and the window's part of the screen; then ends the program.</summary>
    Private Sub Avvia(Nome As String, Azione As Action(Of String, Rectangle))
        Dim Casa = Path.Combine(Path.GetTempPath(), "okgeo" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Casa)
        Dim Avvio As New ProcessStartInfo("mono", """" & GetType(Form1).Assembly.Location & """ """ & Nome & """") With {.UseShellExecute = False}
        Avvio.EnvironmentVariables("HOME") = Casa
        Using Programma = Process.Start(Avvio)
            Try
                Dim Riga As Match = Match.Empty
                Dim Fine = Now.AddSeconds(60)
                While Not Riga.Success And Now < Fine And Not Programma.HasExited
                    Threading.Thread.Sleep(500)
                    Dim Albero = Process.Start(New ProcessStartInfo("xwininfo", "-root -tree") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                    Riga = Regex.Match(Albero.StandardOutput.ReadToEnd(), """" & Regex.Escape(Nome) & """: \(.*?\)\s+(\d+)x(\d+)\S*\s+\+(-?\d+)\+(-?\d+)")
                    Albero.WaitForExit()
                End While
                Assert.True(Riga.Success, "No window titled " & Nome)
                Dim V = Riga.Groups.Cast(Of Group).Skip(1).Select(Function(G) CInt(G.Value)).ToArray
                Azione(Casa, Rectangle.Intersect(New Rectangle(V(2), V(3), V(0), V(1)), Screen.PrimaryScreen.Bounds))
            Finally
                If Not Programma.HasExited Then Programma.Kill()
            End Try
        End Using
    End Sub

    ''' <summary>Every third pixel of the rectangle R of the screen, row by row.</summary>
    Private Function Pixel(R As Rectangle) As Long()
        Dim D = XOpenDisplay(IntPtr.Zero)
        Dim Immagine = XGetImage(D, XDefaultRootWindow(D), R.X, R.Y, R.Width, R.Height, New IntPtr(-1), 2)
        Dim Valori As New List(Of Long)
        For Y = 0 To R.Height - 1 Step 3
            For X = 0 To R.Width - 1 Step 3
                Valori.Add(XGetPixel(Immagine, X, Y).ToInt64)
            Next
        Next
        XDestroyImage(Immagine)
        XCloseDisplay(D)
        Return Valori.ToArray
    End Function

    <Fact>
    Sub LaRigaDiComandoApreIlFileNellaFinestraPrincipale()
        Dim Nome = ScriviEstratto()
        Avvia(Nome, Sub(Casa, R) Assert.True(Directory.Exists(Path.Combine(Casa, "OK_Geo", "TEMP"))))
    End Sub

    <Fact>
    Sub LeFrecceDellaTastieraSpostanoLaVista()
        Avvia(ScriviEstratto(), Sub(Casa, R)
                                    ' The view is drawn once two readings a second apart agree.
                                    Dim Prima = Pixel(R)
                                    For Volta = 1 To 20
                                        Threading.Thread.Sleep(1000)
                                        Dim Ora = Pixel(R)
                                        If Ora.SequenceEqual(Prima) Then Exit For
                                        Prima = Ora
                                    Next
                                    Dim D = XOpenDisplay(IntPtr.Zero)
                                    Dim Freccia = XKeysymToKeycode(D, New IntPtr(&HFF52))   ' XK_Up
                                    XTestFakeKeyEvent(D, Freccia, 1, IntPtr.Zero)
                                    XTestFakeKeyEvent(D, Freccia, 0, IntPtr.Zero)
                                    XFlush(D)
                                    XCloseDisplay(D)
                                    For Volta = 1 To 10
                                        Threading.Thread.Sleep(500)
                                        If Not Pixel(R).SequenceEqual(Prima) Then Exit Sub
                                    Next
                                    Assert.True(False, "The view did not move")
                                End Sub)
    End Sub

End Class
