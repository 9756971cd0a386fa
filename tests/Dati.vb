''' <summary>
''' A test extract written to disk: four points of a parcel, a building, a dashed line, the
''' measured lines and its PNG with the INQUADRAMENTO row.
''' </summary>
Friend Module Dati

    Public Const EMP_PROVA As String =
        "0|ESTRATTO|PROVA|" & vbCrLf &
        "8|PF01|1000.000|2000.000|101|" & vbCrLf &
        "8|P2|1000.000|2040.000|1|" & vbCrLf &
        "8|P3|1030.000|2040.000|1|" & vbCrLf &
        "8|P4|1030.000|2000.000|1|" & vbCrLf &
        "8|F1|1010.000|2010.000|1|" & vbCrLf &
        "8|F2|1010.000|2020.000|1|" & vbCrLf &
        "8|F3|1020.000|2020.000|1|" & vbCrLf &
        "8|F4|1020.000|2010.000|1|" & vbCrLf &
        "7|5|PF01|P2|P3|P4|PF01|NC|125|125|1200|" & vbCrLf &
        "7|5|F1|F2|F3|F4|F1|NC|+7|+7|100|" & vbCrLf &
        "7|2|PF01|P3|L|" & vbCrLf &
        "6|DISTANZA|PF01|P3|50.000|" & vbCrLf &
        "6|INQUADRAMENTO|1040.000|1990.000|0.5|0|0|0|" & vbCrLf

    ''' <summary>Writes ESTRATTO.EMP and ESTRATTO.PNG (120 x 100 px) to a new folder and returns
    ''' the EMP's path.</summary>
    Public Function ScriviEstratto(Optional Testo As String = EMP_PROVA) As String
        Dim Cartella = Path.Combine(Path.GetTempPath(), "okgeo" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Cartella)
        Dim Nome = Path.Combine(Cartella, "ESTRATTO.EMP")
        File.WriteAllText(Nome, Testo)
        Using B As New Bitmap(120, 100)
            Using G = Graphics.FromImage(B)
                G.Clear(Color.White)
                G.DrawRectangle(Pens.Black, 10, 10, 99, 79)
            End Using
            B.Save(Path.ChangeExtension(Nome, "PNG"), Imaging.ImageFormat.Png)
        End Using
        Return Nome
    End Function

End Module
