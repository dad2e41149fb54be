Module Grafica

    ''' <summary>
    ''' Disegna in e.Graphics l'asse della trave (y = 0) da Xmin a Xmax e il diagramma dei punti
    ''' (x, y) da 0 a nPun uniti in ordine. La scala porta Xmin..Xmax e Ymin..Ymax nelle dimensioni
    ''' correnti della PictureBox, meno un margine pari alla frazione ScalaPx (ScalaPy) diviso sui
    ''' due lati; le y crescono verso l'alto. Con ScalaUnica True la scala è la stessa per i due assi.
    ''' </summary>
    Sub ScalaDisegnaDiagramma(ByVal ScalaUnica As Boolean, ByVal Xmin As Single, ByVal Xmax As Single, _
                              ByVal Ymin As Single, ByVal Ymax As Single, ByVal Pic As PictureBox, _
                              ByVal e As PaintEventArgs, ByVal nPun As Integer, ByVal x() As Single, ByVal y() As Single)

        Dim i As Integer
        Dim X0 As Single, Y0 As Single
        Dim Punti(nPun) As PointF

        ' dimensioni correnti della figura e pixel per unità
        PixW = Pic.Width
        PixH = Pic.Height
        ScalaLx = PixW * (1 - ScalaPx) / (Xmax - Xmin)
        ScalaLy = PixH * (1 - ScalaPy) / (Ymax - Ymin)
        If ScalaUnica Then
            ScalaLx = Math.Min(ScalaLx, ScalaLy)
            ScalaLy = ScalaLx
        End If

        ' origine in pixel di Xmin e Ymin, con il diagramma centrato nella figura
        X0 = (PixW - ScalaLx * (Xmax - Xmin)) / 2
        Y0 = (PixH + ScalaLy * (Ymax - Ymin)) / 2

        ' asse della trave
        e.Graphics.DrawLine(Pens.Black, X0, Y0 + Ymin * ScalaLy, X0 + (Xmax - Xmin) * ScalaLx, Y0 + Ymin * ScalaLy)

        ' diagramma
        For i = 0 To nPun
            Punti(i) = New PointF(X0 + (x(i) - Xmin) * ScalaLx, Y0 - (y(i) - Ymin) * ScalaLy)
        Next
        e.Graphics.DrawLines(Pens.Blue, Punti)

    End Sub

End Module
