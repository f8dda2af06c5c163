Imports Microsoft.Win32

Public Class UtilsTests

    ' Mono keeps the registry in files: MONO_REGISTRY_PATH points this process's machine store at a folder of its own.
    <Fact>
    Public Sub GetArchitectureReadsTheProcessorKey()
        ' A random folder name under the temp path keeps this store apart from any other registry
        ' files.
        Dim store = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Dim saved = Environment.GetEnvironmentVariable("MONO_REGISTRY_PATH")
        Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", store)
        Try
            Using key = Registry.LocalMachine.CreateSubKey("Hardware\Description\System\CentralProcessor\0")
                ' The folder appearing shows that the key went into this private store.
                Assert.True(Directory.Exists(store))
                key.SetValue("Identifier", "x86 Family 6 Model 158 Stepping 10")
                ' An Identifier that starts with x86 reads as 32, and the Intel64 one reads as 64.
                Assert.Equal(32, Utils.GetArchitecture())
                key.SetValue("Identifier", "Intel64 Family 6 Model 158 Stepping 10")
                Assert.Equal(64, Utils.GetArchitecture())
            End Using
        Finally
            ' Doing this in Finally restores the variable and removes the folder even when an
            ' assertion fails.
            Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", saved)
            If Directory.Exists(store) Then Directory.Delete(store, True)
        End Try
    End Sub

    <Fact>
    Public Sub ReplaceSpecCharDoublesQuotesOrReplacesTheGivenText()
        ' Given only the text, each single quote is doubled; given two more strings, each
        ' backslash becomes a slash instead.
        Assert.Equal("O''Brien''s", Utils.ReplaceSpecChar("O'Brien's"))
        Assert.Equal("C:/Jobs/Bid 7", Utils.ReplaceSpecChar("C:\Jobs\Bid 7", "\", "/"))
    End Sub

End Class
