Imports Ionic.Zip

Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own random temp folder, so tests never share files; Dispose
    ''' deletes it recursively.
    ''' </summary>
    Private ReadOnly pasta As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    ''' <summary>
    ''' A new form is made for each test; Clicar and the startup test tell it apart from other open
    ''' forms by reference.
    ''' </summary>
    Private ReadOnly form As New Global.Zip_VBNET.Form1()

    Public Sub New()
        ' The SQLite subfolder must exist before the loop writes the nested "SQLite/a.db" input.
        Directory.CreateDirectory(Path.Combine(pasta, "SQLite"))
        For Each nome In {"Image1.jpg", "Videos.mdb", "Critical.wav", "teste.pdf", "SQLite/a.db"}
            ' Each file gets distinct text, so the byte comparisons catch an entry that was
            ' swapped or altered.
            File.WriteAllText(Path.Combine(pasta, nome), "conteudo de " & nome)
        Next
        ' PastaDados is set before Show, pointing the form at the temp folder that every expected
        ' path below is relative to.
        Global.Zip_VBNET.My.MySettings.Default("PastaDados") = pasta
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The form is disposed before its data folder is deleted.
        form.Dispose()
        Directory.Delete(pasta, True)
    End Sub

    ' Clicks the button and returns the text of the message box it shows (closed here), or Nothing.
    Private Function Clicar(botao As Button) As String
        Dim mensagem As String = Nothing
        ' The timer ticks on the UI message loop, which keeps running while PerformClick waits on
        ' a modal box. If no other form is open at any tick, mensagem stays Nothing, which the
        ' tests read as "no message shown".
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick,
                Sub()
                    ' ToArray takes a snapshot, because closing a form changes the live OpenForms
                    ' collection being enumerated.
                    For Each aberto As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                        If aberto IsNot form Then
                            mensagem = CStr(aberto.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(aberto))
                            aberto.Close()
                        End If
                    Next
                End Sub
            timer.Start()
            botao.PerformClick()
        End Using
        Return mensagem
    End Function

    Private Function Entradas(arquivo As String) As List(Of ZipEntry)
        Using zip = ZipFile.Read(Path.Combine(pasta, arquivo))
            ' Directory entries are dropped so that only file names are compared, and the list is
            ' built before Using disposes the archive.
            Return zip.Entries.Where(Function(e) Not e.IsDirectory).ToList()
        End Using
    End Function

    Private Sub MesmosBytes(destino As String, ParamArray nomes As String())
        For Each nome In nomes
            ' Compares each original with the copy at the same relative path under destino, for
            ' example "SQLite/a.db" under ZIP_Extraidos.
            Assert.Equal(File.ReadAllBytes(Path.Combine(pasta, nome)), File.ReadAllBytes(Path.Combine(pasta, destino, nome)))
        Next
    End Sub

    <Fact>
    Public Sub StartOpensForm1WithItsFourButtons()
        ' Running MyApplication opens its own main form, separate from the test's form; the tick
        ' closes it so that Run returns.
        Dim app As New Global.Zip_VBNET.My.MyApplication()
        Dim botoes As String() = Nothing
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick,
                Sub()
                    ' The timer is stopped first so that the handler runs only once.
                    timer.Stop()
                    Dim principal = Application.OpenForms.Cast(Of Form)().Single(Function(f) f IsNot form)
                    Assert.IsType(Of Global.Zip_VBNET.Form1)(principal)
                    botoes = principal.Controls.OfType(Of Button)().Select(Function(b) b.Text).OrderBy(Function(t) t).ToArray()
                    principal.Close()
                End Sub
            timer.Start()
            app.Run(New String() {})
        End Using
        Assert.Equal({"Criar ZIP", "Criar ZIP com SENHA", "Extrair ZIP", "Extrair ZIP com SENHA"}, botoes)
    End Sub

    <Fact>
    Public Sub CriarZipHoldsEachInputUnderItsPath()
        Assert.Equal("Arquivos zipados com sucesso", Clicar(form.btnCriarZIP))
        ' The expected folder for Critical.wav and teste.pdf is the temp path with its leading
        ' slash dropped and forward slashes only: "/tmp/abc" gives "tmp/abc/".
        Dim pastaNoZip = pasta.TrimStart("/"c).Replace("\", "/") & "/"
        Assert.Equal({"Image1.jpg", "TesteZip/Videos.mdb", pastaNoZip & "Critical.wav", pastaNoZip & "teste.pdf", "SQLite/a.db"},
                     Entradas("Lanvevio_ZIP.zip").Select(Function(e) e.FileName))
    End Sub

    <Fact>
    Public Sub ExtrairZipWritesTheInputsAndOverwritesSilently()
        Clicar(form.btnCriarZIP)
        Assert.Null(Clicar(form.btnExtrairZIP))
        ' The extracted copy is changed and then extracted again, to check that it is replaced
        ' with no message box.
        File.WriteAllText(Path.Combine(pasta, "ZIP_Extraidos", "Image1.jpg"), "alterado")
        Assert.Null(Clicar(form.btnExtrairZIP))
        MesmosBytes("ZIP_Extraidos", "Image1.jpg", "SQLite/a.db")
        Assert.Equal(File.ReadAllBytes(Path.Combine(pasta, "Videos.mdb")), File.ReadAllBytes(Path.Combine(pasta, "ZIP_Extraidos", "TesteZip", "Videos.mdb")))
    End Sub

    <Fact>
    Public Sub CriarZipComSenhaEncryptsEachEntry()
        Assert.Equal("Arquivos zipados com senha com sucesso", Clicar(form.btnCriarZIPSenha))
        Dim lidas = Entradas("Lanvevio_ZIP_SENHA.zip")
        ' The password archive holds three entries, without Critical.wav and teste.pdf.
        Assert.Equal({"Image1.jpg", "TesteZip/Videos.mdb", "SQLite/a.db"}, lidas.Select(Function(e) e.FileName))
        Assert.All(lidas, Sub(e) Assert.True(e.UsesEncryption))
    End Sub

    <Fact>
    Public Sub ExtrairZipComSenhaWritesTheInputs()
        Clicar(form.btnCriarZIPSenha)
        Assert.Null(Clicar(form.btnExtrairZIPSenha))
        MesmosBytes("ZIP_Extraidos_SENHA", "Image1.jpg", "SQLite/a.db")
    End Sub

    <Fact>
    Public Sub ExtrairZipWithoutTheArchiveShowsErro()
        ' No archive was created in this test, so extracting must report an error and leave the
        ' form open.
        Assert.StartsWith("Erro ", Clicar(form.btnExtrairZIP))
        Assert.True(form.Visible)
    End Sub

    <Fact>
    Public Sub CriarWithAnInputMissingShowsErroAndWritesNoArchive()
        File.Delete(Path.Combine(pasta, "teste.pdf"))
        Assert.StartsWith("Erro ", Clicar(form.btnCriarZIP))
        Directory.Delete(Path.Combine(pasta, "SQLite"), True)
        Assert.StartsWith("Erro ", Clicar(form.btnCriarZIPSenha))
        Assert.Empty(Directory.GetFiles(pasta, "*.zip"))
        Assert.True(form.Visible)
    End Sub
End Class
