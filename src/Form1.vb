Imports Ionic.Zip

Public Class Form1

    ''' <summary>
    ''' Builds an archive in the folder named by the PastaDados setting from files there and its
    ''' SQLite subfolder; each AddFile's second argument sets the folder the entry gets inside the
    ''' archive.
    ''' </summary>
    Private Sub btnCriarZIP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCriarZIP.Click

        Try
            Using zip As ZipFile = New ZipFile

                ' The empty string stores Image1.jpg at the archive root, while "TesteZip" on the
                ' next line puts Videos.mdb under a TesteZip folder.
                zip.AddFile(IO.Path.Combine(My.Settings.PastaDados, "Image1.jpg"), "")
                zip.AddFile(IO.Path.Combine(My.Settings.PastaDados, "Videos.mdb"), "TesteZip")
                ' Nothing keeps the file's own folder path inside the archive, unlike the empty
                ' string above, which stores the file at the archive root.
                zip.AddFile(IO.Path.Combine(My.Settings.PastaDados, "Critical.wav"), Nothing)
                ' Like the Nothing call above, this overload without a folder argument keeps the
                ' file's own folder path.
                zip.AddFile(IO.Path.Combine(My.Settings.PastaDados, "teste.pdf"))
                ' Adds the SQLite folder's contents, subfolders included, under an SQLite folder
                ' in the archive.
                zip.AddDirectory(IO.Path.Combine(My.Settings.PastaDados, "SQLite"), "SQLite")
                ' Nothing is written until Save, so if an earlier AddFile fails no archive is
                ' produced.
                zip.Save(IO.Path.Combine(My.Settings.PastaDados, "Lanvevio_ZIP.zip"))

                MessageBox.Show("Arquivos zipados com sucesso")

            End Using
        Catch ex As Exception
            ' Any failure, such as a missing input file or a write error, ends in a message box
            ' instead of leaving the click handler.
            MessageBox.Show("Erro " + ex.Message)
        End Try

    End Sub
    
    ''' <summary>
    ''' Reads the archive that btnCriarZIP_Click saves and unpacks every entry below ZIP_Extraidos,
    ''' recreating the entries' folders.
    ''' </summary>
    Private Sub btnExtrairZIP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExtrairZIP.Click

        Try
            Using zip As ZipFile = ZipFile.Read(IO.Path.Combine(My.Settings.PastaDados, "Lanvevio_ZIP.zip"))
                ' OverwriteSilently replaces files left by an earlier extraction instead of
                ' failing on them.
                zip.ExtractAll(IO.Path.Combine(My.Settings.PastaDados, "ZIP_Extraidos"), ExtractExistingFileAction.OverwriteSilently)
            End Using
        Catch ex As Exception
            MessageBox.Show("Erro " + ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Builds the same archive without Critical.wav and teste.pdf, with every entry protected by
    ''' the password.
    ''' </summary>
    Private Sub btnCriarZIPSenha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCriarZIPSenha.Click

        Try
            Using zip As ZipFile = New ZipFile
                ' The password is set before any file is added so that the entries added
                ' afterwards are encrypted with it.
                zip.Password = "numsey"
                zip.AddFile(IO.Path.Combine(My.Settings.PastaDados, "Image1.jpg"), "")
                zip.AddFile(IO.Path.Combine(My.Settings.PastaDados, "Videos.mdb"), "TesteZip")
                zip.AddDirectory(IO.Path.Combine(My.Settings.PastaDados, "SQLite"), "SQLite")
                zip.Save(IO.Path.Combine(My.Settings.PastaDados, "Lanvevio_ZIP_SENHA.zip"))

                MessageBox.Show("Arquivos zipados com senha com sucesso")

            End Using
        Catch ex As Exception
            MessageBox.Show("Erro " + ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' If the password does not match, ExtractAll fails and the Catch shows the error.
    ''' </summary>
    Private Sub btnExtrairZIPSenha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExtrairZIPSenha.Click

        Try
            Using zip As ZipFile = ZipFile.Read(IO.Path.Combine(My.Settings.PastaDados, "Lanvevio_ZIP_SENHA.zip"))
                ' The password must be set before ExtractAll so the encrypted entries can be
                ' decrypted.
                zip.Password = "numsey"
                zip.ExtractAll(IO.Path.Combine(My.Settings.PastaDados, "ZIP_Extraidos_SENHA"), ExtractExistingFileAction.OverwriteSilently)
            End Using
        Catch ex As Exception
            MessageBox.Show("Erro " + ex.Message)
        End Try

    End Sub
End Class
