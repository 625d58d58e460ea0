Imports System.Reflection

''' <summary>
''' Helpers for driving the program's windows: answering the dialogs a call opens, calling a
''' window's own private handlers, and closing every window a test left open.
''' </summary>
Public Module Telas

    ''' <summary>
    ''' Runs acao while a timer answers each modal dialog that opens (types resposta into its text
    ''' box, when given, and accepts it). Returns each dialog's caption and message.
    ''' A dialog that does not close after five accepts is disposed.
    ''' </summary>
    Public Function RespondeDialogos(ByVal acao As Action, Optional ByVal resposta As String = Nothing) As List(Of String)
        Dim vistos As New List(Of String)
        Dim antes As List(Of Form) = Application.OpenForms.Cast(Of Form).ToList()
        Dim tentativas As New Dictionary(Of Form, Integer)
        Using relogio As New Timer With {.Interval = 150}
            AddHandler relogio.Tick,
                Sub()
                    ' The dialog on top: the last modal window opened during the call.
                    Dim dialogo As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) Not antes.Contains(f) AndAlso f.Modal AndAlso f.IsHandleCreated AndAlso f.Visible)
                    If dialogo Is Nothing Then Return
                    Dim vezes As Integer = 0
                    tentativas.TryGetValue(dialogo, vezes)
                    If vezes >= 5 Then
                        ' A dialog that five accepts did not close is taken off, so the call
                        ' returns and the test fails on what it saw instead of waiting forever.
                        vistos.Add(dialogo.Text & "|sem resposta")
                        dialogo.Dispose()
                        Return
                    End If
                    tentativas(dialogo) = vezes + 1
                    If vezes = 0 Then
                        Dim campo As FieldInfo = dialogo.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
                        vistos.Add(dialogo.Text & "|" & If(campo Is Nothing, "", CStr(campo.GetValue(dialogo))) & "|" & String.Join("|", Descendentes(dialogo).OfType(Of TextBox)().Select(Function(c) c.Text)))
                        If resposta IsNot Nothing Then
                            For Each caixa As TextBox In Descendentes(dialogo).OfType(Of TextBox)()
                                caixa.Text = resposta
                            Next
                            For Each lista As ComboBox In Descendentes(dialogo).OfType(Of ComboBox)().Where(Function(c) c.DropDownStyle <> ComboBoxStyle.DropDownList)
                                lista.Text = resposta
                            Next
                        End If
                    End If
                    ' Accepted after this tick returns, so a dialog that the accept opens is
                    ' answered by a later tick.
                    dialogo.BeginInvoke(New Action(
                        Sub()
                            If dialogo.AcceptButton IsNot Nothing Then
                                dialogo.AcceptButton.PerformClick()
                            Else
                                dialogo.DialogResult = DialogResult.OK
                            End If
                        End Sub))
                End Sub
            relogio.Start()
            acao()
        End Using
        Return vistos
    End Function

    ''' <summary>A PCM WAV file of a tone: 8 kHz, 8-bit, mono unless canais says otherwise.</summary>
    Public Sub CriaWav(ByVal caminho As String, ByVal segundos As Double, Optional ByVal canais As Short = 1)
        Dim amostras As Integer = CInt(8000 * segundos) * canais
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(caminho))
        Using escrita As New IO.BinaryWriter(IO.File.Create(caminho))
            escrita.Write(Text.Encoding.ASCII.GetBytes("RIFF")) : escrita.Write(36 + amostras) : escrita.Write(Text.Encoding.ASCII.GetBytes("WAVE"))
            escrita.Write(Text.Encoding.ASCII.GetBytes("fmt ")) : escrita.Write(16) : escrita.Write(CShort(1)) : escrita.Write(canais)
            escrita.Write(8000) : escrita.Write(8000 * canais) : escrita.Write(canais) : escrita.Write(CShort(8))
            escrita.Write(Text.Encoding.ASCII.GetBytes("data")) : escrita.Write(amostras)
            For i As Integer = 0 To amostras - 1
                escrita.Write(CByte(128 + 100 * Math.Sin(2 * Math.PI * 440 * i / 8000)))
            Next
        End Using
    End Sub

    Public Function Descendentes(ByVal pai As Control) As IEnumerable(Of Control)
        Dim todos As New List(Of Control)
        For Each filho As Control In pai.Controls
            todos.Add(filho)
            todos.AddRange(Descendentes(filho))
        Next
        Return todos
    End Function

    ''' <summary>Calls a (private) method of the program's object by name.</summary>
    Public Function Chama(ByVal alvo As Object, ByVal metodo As String, ParamArray args() As Object) As Object
        Return alvo.GetType().GetMethod(metodo, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic).Invoke(alvo, args)
    End Function

    ''' <summary>Lets queued window messages run until condicao holds or segundos pass.</summary>
    Public Function Espera(ByVal condicao As Func(Of Boolean), Optional ByVal segundos As Double = 5) As Boolean
        Dim limite As DateTime = Now.AddSeconds(segundos)
        While Now < limite
            Application.DoEvents()
            If condicao() Then Return True
            Threading.Thread.Sleep(20)
        End While
        Return condicao()
    End Function

    ''' <summary>
    ''' Disposes every window and the program's default instances, without their closing handlers
    ''' (the wizard's ends the process when no data file is set).
    ''' </summary>
    Public Sub FechaTodas()
        For Each janela As Form In Application.OpenForms.Cast(Of Form).ToList()
            janela.Dispose()
        Next
        With Global.ModuloSupervisor85.My.MyProject.Forms
            .frmPrincipal = Nothing
            .frmLogin = Nothing
            .frmAssistente = Nothing
            .frmAudio = Nothing
        End With
    End Sub

End Module
