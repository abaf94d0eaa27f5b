Imports System.IO

''' <summary>
''' Tests of the checksum methods of the main form, each run on the UI thread through Ui.Run against
''' files written to a fresh temporary folder.
''' </summary>
Public Class HashTests
    <Fact>
    Public Sub HashGeneratorGivesLowerCaseHexAndRefusesAnUnknownType()
        Ui.Run(Sub()
                   Dim file As String = Path.Combine(Ui.MakeFiles("n.txt=123456789"), "n.txt")
                   Dim form = Ui.Start()
                   ' hash_generator accepts the type name in either case, as "MD5" and "sha1"
                   ' show, and returns lower-case hex digits.
                   Assert.Equal("25f9e794323b453885f5181f1b624d0b", form.hash_generator("MD5", file))
                   Assert.Equal("f7c3bc1d808e04732adf679965ccc34ca7ae3441", form.hash_generator("sha1", file))
                   Assert.Equal("15e2b0d3c33891ebb0f1ef609ec419420c20e320ce94c65fbc8c3312448eb225", form.hash_generator("SHA256", file))
                   ' An unknown type returns False instead of a string and shows exactly one
                   ' message box, whose text Ui records in Seen.
                   Assert.Equal(False, form.hash_generator("crc", file))
                   Assert.Contains("Unknown type of hash : crc", Ui.Seen.Single())
               End Sub)
    End Sub

    <Fact>
    Public Sub Crc32IsTheStandardChecksumOverSeveralBlocks()
        Ui.Run(Sub()
                   Dim folder As String = Ui.MakeFiles("n.txt=123456789")
                   Dim big As String = Path.Combine(folder, "big.bin")
                   ' Ten thousand bytes, each (n*7+3) mod 256, so the checksum is taken over more
                   ' data than one small read.
                   File.WriteAllBytes(big, Enumerable.Range(0, 10000).Select(Function(n) CByte((n * 7 + 3) Mod 256)).ToArray())
                   Dim form = Ui.Start()
                   ' CBF43926 is the standard CRC-32 check value of "123456789"; GetCRC32 gives
                   ' upper-case hex, unlike hash_generator.
                   Assert.Equal("CBF43926", form.GetCRC32(Path.Combine(folder, "n.txt")))
                   Assert.Equal("D5E50A16", form.GetCRC32(big))
               End Sub)
    End Sub
End Class
