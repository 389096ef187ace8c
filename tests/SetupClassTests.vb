''' <summary>
''' Exercises eg.SetupClass through its public calls: values stored as top-level keys or inside
''' keyed records of a branch, saved to a temporary file and read back by a second instance; writes
''' dropped while an instance is still initialising; integer and double reads that fall back to
''' defaults and minimums; recovery from a malformed file; and string encryption that a separate
''' instance can reverse. Tests that store values first clear isInitialising, since writes made
''' before that are discarded unless WriteWhileInitializing is set. Each file a test makes comes
''' from TempFile and is deleted at the test's end.
''' </summary>
Public Class SetupClassTests
    Private Function TempFile() As String
        ' A new GUID in "N" form (32 hex digits, no hyphens) gives each call its own name, so
        ' tests never share a file; the file itself is not created here.
        Return Path.Combine(Path.GetTempPath(), "setup-" & Guid.NewGuid().ToString("N") & ".wim")
    End Function

    <Fact>
    Public Sub KeysAndBranchesSurviveSaveAndLoad()
        Dim file As String = TempFile()
        Dim setup As New eg.SetupClass
        ' Without this, every SetKeyValuePair call below would be dropped, as
        ' WritesWhileInitialisingAreDroppedUnlessAllowed shows.
        setup.isInitialising = False
        ' The ampersand and angle brackets must be escaped in the saved XML; the assertion after
        ' loading checks that they come back unchanged.
        setup.SetKeyValuePair("Title", "Holiday & <sea>")
        setup.SetKeyValuePair("Count", 7)
        setup.SetKeyValuePair("Tiled", True)
        ' Two records, keyed "web" and "print", under one branch; later values are addressed by
        ' branch name plus record key.
        setup.AddBranchRecord("Outputs", "Output", "web")
        setup.AddBranchRecord("Outputs", "Output", "print")
        setup.SetKeyValuePair("Quality", "85", "Outputs", "web")
        setup.SetKeyValuePair("Quality", "100", "Outputs", "print")
        setup.SetKeyValuePair("Grayscale", True, "Outputs", "print")
        ' Each accepted write sets dataChanged, and a successful save clears it again.
        Assert.True(setup.dataChanged)
        Assert.True(setup.SaveSetup(file))
        Assert.False(setup.dataChanged)

        Dim loaded As New eg.SetupClass
        Assert.True(loaded.LoadSetup(file))
        Assert.Equal("Holiday & <sea>", loaded.GetKeyValue("Title"))
        ' The integer 7 comes back as the text "7", because GetKeyValue returns strings.
        Assert.Equal("7", loaded.GetKeyValue("Count"))
        ' A Boolean is read back as text, equal to the resolved constant, both here and inside a
        ' branch record.
        Assert.Equal(StringDecoder.ResolveString(513152454), loaded.GetKeyValue("Tiled"))
        Assert.True(loaded.CheckForBranch("Outputs", "print"))
        Assert.Equal(85, loaded.GetKeyValueInt("Quality", "Outputs", "web", 0))
        Assert.Equal(100, loaded.GetKeyValueInt("Quality", "Outputs", "print", 0))
        Assert.Equal(StringDecoder.ResolveString(513152454), loaded.GetKeyValue("Grayscale", "Outputs", "print"))
        ' The key was set only in the "print" record, so the "web" record yields an empty string:
        ' values do not carry across records of one branch.
        Assert.Equal(String.Empty, loaded.GetKeyValue("Grayscale", "Outputs", "web"))
        ' The loaded instance keeps the path it was loaded from.
        Assert.Equal(file, loaded.FileName)
        IO.File.Delete(file)
    End Sub

    <Fact>
    Public Sub WritesWhileInitialisingAreDroppedUnlessAllowed()
        Dim setup As New eg.SetupClass
        ' A fresh instance is still initialising, so this write is ignored and no change is
        ' flagged.
        setup.SetKeyValuePair("Title", "x")
        Assert.Equal(String.Empty, setup.GetKeyValue("Title"))
        Assert.False(setup.dataChanged)
        ' Opting in lets writes through even while the instance is initialising.
        setup.WriteWhileInitializing = True
        setup.SetKeyValuePair("Title", "y")
        Assert.Equal("y", setup.GetKeyValue("Title"))
    End Sub

    <Fact>
    Public Sub BranchRecordKeysStayUnique()
        Dim setup As New eg.SetupClass
        setup.isInitialising = False
        setup.AddBranchRecord("Outputs", "Output", "web")
        ' Adding the same branch and record key a second time adds nothing, so the branch node
        ' keeps one child.
        setup.AddBranchRecord("Outputs", "Output", "web")
        Assert.Equal(1, setup.GetKeyValueXML("Outputs").ChildNodes.Count)
        Assert.False(setup.CheckForBranch("Outputs", "print"))
    End Sub

    <Fact>
    Public Sub NumbersFallBackToDefaultsAndMinimums()
        Dim setup As New eg.SetupClass
        setup.isInitialising = False
        setup.AddBranchRecord("Outputs", "Output", "web")
        ' "high" is not a number and "-5" lies below the minimum used further down.
        setup.SetKeyValuePair("Quality", "high", "Outputs", "web")
        setup.SetKeyValuePair("Dpi", "-5", "Outputs", "web")
        ' The non-numeric text falls back to the default 90, and a missing key falls back to 42
        ' below.
        Assert.Equal(90, setup.GetKeyValueInt("Quality", "Outputs", "web", 90))
        Assert.Equal(42, setup.GetKeyValueInt("Missing", "Outputs", "web", 42))
        Assert.Equal(1.5, setup.GetKeyValueDbl("Quality", "Outputs", "web", 1.5))
        ' "-5" parses, but it is below the last argument, so 72 is returned rather than -5 or 96.
        Assert.Equal(72, setup.GetKeyValueIntMinValue("Dpi", "Outputs", "web", 96, 72))
    End Sub

    <Fact>
    Public Sub LoadingABrokenFileGivesAnEmptySetup()
        Dim file As String = TempFile()
        ' Truncated XML with unclosed elements, so parsing fails.
        IO.File.WriteAllText(file, "<root><Title>half")
        Dim setup As New eg.SetupClass
        ' The failed load returns False and leaves an empty document whose root element is named
        ' "root".
        Assert.False(setup.LoadSetup(file))
        Assert.Equal(String.Empty, setup.GetKeyValue("Title"))
        Assert.Equal("root", setup.GetRootElement().Name)
        IO.File.Delete(file)
    End Sub

    <Fact>
    Public Sub PasswordEncryptionRoundTrips()
        Dim setup As New eg.SetupClass
        Dim secret As String = setup.EncryptString("ftp-Pass_123!")
        Assert.False(String.IsNullOrEmpty(secret))
        ' The plain text must not be readable in the encrypted output.
        Assert.DoesNotContain("Pass_123", secret)
        ' A second instance decrypts it, so the key does not differ between instances.
        Assert.Equal("ftp-Pass_123!", New eg.SetupClass().DecryptString(secret))
    End Sub

    <Fact>
    Public Sub EncryptedPasswordSurvivesSaveAndLoad()
        Dim file As String = TempFile()
        Dim setup As New eg.SetupClass
        setup.isInitialising = False
        ' The encrypted text is stored as an ordinary key, and the constructor that takes a path
        ' loads it back.
        setup.SetKeyValuePair("Password", setup.EncryptString("s3cret"))
        setup.SaveSetup(file)
        Dim loaded As New eg.SetupClass(file)
        Assert.Equal("s3cret", loaded.DecryptString(loaded.GetKeyValue("Password")))
        IO.File.Delete(file)
    End Sub

    <Fact>
    Public Sub DecryptingGarbageGivesEmptyText()
        Dim setup As New eg.SetupClass
        ' Text that is not Base64, and valid Base64 that is not ciphertext, both give an empty
        ' string instead of an exception.
        Assert.Equal(String.Empty, setup.DecryptString("not base64 at all"))
        Assert.Equal(String.Empty, setup.DecryptString(Convert.ToBase64String(New Byte() {1, 2, 3, 4, 5})))
    End Sub
End Class
