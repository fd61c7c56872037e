Imports System.IO
Imports Xunit

''' <summary>
''' Each test builds its own folder tree and checks what fcCompare returns and what it leaves on
''' disk, judged by the creation times of the program folder and the data file.
''' </summary>
Public Class VerifyUserDataTests

    ''' <summary>
    ''' A GUID in "N" format gives each test its own scratch folder, so tests share no files; every
    ''' test deletes it recursively at the end.
    ''' </summary>
    Private Function fcPastaTemp() As String
        Dim pasta As String = Path.Combine(Path.GetTempPath(), "vud" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(pasta)
        Return pasta
    End Function

    <Fact>
    Public Sub ArquivoAusenteCriaPastaERetornaFalse()
        Dim raiz As String = fcPastaTemp()
        Dim dados As String = Path.Combine(raiz, "dados", "str.selbevio")
        ' The data file and its "dados" folder do not exist yet, so the check must create the
        ' folder and still return False.
        Assert.False(New ExistUserData.VerifyUserData(raiz, dados).fcCompare())
        Assert.True(Directory.Exists(Path.Combine(raiz, "dados")))
        Directory.Delete(raiz, True)
    End Sub

    <Fact>
    Public Sub ProgramaMaisNovoEsvaziaPastaDeDados()
        Dim raiz As String = fcPastaTemp()
        Dim pastaDados As String = Path.Combine(raiz, "dados")
        Dim programa As String = Path.Combine(raiz, "programa")
        Directory.CreateDirectory(pastaDados)
        File.WriteAllText(Path.Combine(pastaDados, "str.selbevio"), "x")
        File.WriteAllText(Path.Combine(pastaDados, "outro.txt"), "x")
        Directory.CreateDirectory(programa)
        ' The program folder is dated one minute after the data file, so the data counts as older.
        Directory.SetCreationTime(programa, File.GetCreationTime(Path.Combine(pastaDados, "str.selbevio")).AddMinutes(1))
        Assert.False(New ExistUserData.VerifyUserData(programa, Path.Combine(pastaDados, "str.selbevio")).fcCompare())
        Assert.True(Directory.Exists(pastaDados))
        ' Both files are gone, not only str.selbevio, while the folder itself stays.
        Assert.Empty(Directory.GetFiles(pastaDados))
        Directory.Delete(raiz, True)
    End Sub

    <Fact>
    Public Sub DadosMaisNovosSaoMantidos()
        Dim raiz As String = fcPastaTemp()
        Dim pastaDados As String = Path.Combine(raiz, "dados")
        Dim programa As String = Path.Combine(raiz, "programa")
        Directory.CreateDirectory(programa)
        Directory.CreateDirectory(pastaDados)
        File.WriteAllText(Path.Combine(pastaDados, "str.selbevio"), "x")
        ' Dated one minute before the data file, the program is older, so the data is kept.
        Directory.SetCreationTime(programa, File.GetCreationTime(Path.Combine(pastaDados, "str.selbevio")).AddMinutes(-1))
        Assert.True(New ExistUserData.VerifyUserData(programa, Path.Combine(pastaDados, "str.selbevio")).fcCompare())
        Assert.True(File.Exists(Path.Combine(pastaDados, "str.selbevio")))
        Directory.Delete(raiz, True)
    End Sub

End Class
