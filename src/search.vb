''' <summary>
''' Finds the text typed in txtpalabra inside one of two text boxes on FF5e and highlights each
''' match. Button1 searches from the first character of the box chosen by Option1 or Option2, stores
''' the match position and enables Button2. Button2 then continues from one character past that
''' stored position. posicion1 and posicion2 hold the 1-based InStr position of the last match for
''' each box.
''' </summary>
Public Class search
    Dim posicion1 As Integer
    Dim posicion2 As Integer
    Dim posicion1a As Integer
    Dim posicion2a As Integer

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        posicion1a = 1
        posicion2a = 1

        With FF5e
            ' Option1 and Option2 are tested independently, so if both were checked then both
            ' boxes would be searched.
            If Option1.Checked Then
                .txtmodificado.Focus()
                ' InStr is 1-based and returns 0 when there is no match, so starting at 1 scans
                ' the whole text.
                If InStr(posicion1a, FF5e.txtmodificado.Text, txtpalabra.Text) > 0 Then
                    MsgBox("Encontré 1 palabra" & vbNewLine, MsgBoxStyle.Information)
                    posicion1 = InStr(posicion1a, FF5e.txtmodificado.Text, txtpalabra.Text)
                    ' Subtracting 1 turns InStr's 1-based position into the 0-based
                    ' SelectionStart. For example, a match at position 5 is selected from index 4.
                    FF5e.txtmodificado.SelectionStart = posicion1 - 1
                    FF5e.txtmodificado.SelectionLength = Len(txtpalabra.Text)
                Else
                    MsgBox("No se encontró palabra")

                End If
            End If
            If Option2.Checked Then
                .txtscript_ingles.Focus()
                If InStr(posicion2a, FF5e.txtscript_ingles.Text, txtpalabra.Text) > 0 Then
                    MsgBox("Encontré 1 palabra" & vbNewLine, MsgBoxStyle.Information)
                    posicion2 = InStr(posicion2a, FF5e.txtscript_ingles.Text, txtpalabra.Text)
                    FF5e.txtscript_ingles.SelectionStart = posicion2 - 1
                    FF5e.txtscript_ingles.SelectionLength = Len(txtpalabra.Text)
                Else
                    MsgBox("No se encontró palabra")

                End If
            End If
            posicion2a = FF5e.txtscript_ingles.SelectionStart
            posicion1a = FF5e.txtmodificado.SelectionStart

            Button2.Enabled = True
        End With

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim palabra As String
        With FF5e
            palabra = txtpalabra.Text
            If Option1.Checked Then
                ' The search resumes one past the previous match, so the same match is not found
                ' again. After a match at 1, "aa" in "aaa" is still found again at 2.
                If InStr(posicion1 + 1, FF5e.txtmodificado.Text, palabra) > 0 Then
                    MsgBox("Se encontró otra palabra!")
                    posicion1 = InStr(posicion1 + 1, FF5e.txtmodificado.Text, palabra)
                    FF5e.txtmodificado.SelectionStart = posicion1 - 1
                    FF5e.txtmodificado.SelectionLength = Len(palabra)
                Else
                    ' posicion1 keeps the last match, so pressing again repeats this message until
                    ' Button1 restarts the search.
                    MsgBox("No se encontraron más palabras iguales")

                End If
            End If
            If Option2.Checked Then
                If InStr(posicion2 + 1, FF5e.txtscript_ingles.Text, palabra) > 0 Then
                    MsgBox("Se encontró otra palabra!")
                    posicion2 = InStr(posicion2 + 1, FF5e.txtscript_ingles.Text, palabra)
                    FF5e.txtscript_ingles.SelectionStart = posicion2 - 1
                    FF5e.txtscript_ingles.SelectionLength = Len(palabra)
                Else
                    MsgBox("No se encontraron más palabras iguales")

                End If
            End If
        End With
    End Sub
End Class
