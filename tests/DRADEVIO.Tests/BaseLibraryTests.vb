Imports System.IO
Imports System.Security.Cryptography
Imports DRADEVIO.Framework.Network
Imports DRADEVIO.Framework.Security
Imports DRADEVIO.Framework.Utilities
Imports DradeVio.Framework.UserInterface.Styles
Imports Xunit

''' <summary>
''' What the base libraries 009 and 003 give the program.
''' </summary>
Public Class BaseLibraryTests

    ''' <summary>
    ''' Saves a one-entry collection to a temp file, loads it back and looks entries up by key; a
    ''' key not in the collection gives Nothing, not an exception.
    ''' </summary>
    <Fact>
    Public Sub ViewInfoCollectionSurvivesSaveAndLoadAndIsFoundByKey()
        Dim styles As New FormFeatureCollection()
        Dim feature As New FormFeature()
        feature.Key = "DRADEVIO.SetupTool.View.MainForm"
        feature.Width = 640
        feature.FormState = FormWindowState.Maximized
        styles.Add(feature)
        ' GetTempFileName creates an empty file that Save overwrites; the Finally block removes it
        ' even when an assertion fails.
        Dim path As String = System.IO.Path.GetTempFileName()
        Try
            XmlSerializeUtility.Save(path, styles)
            Dim loaded As FormFeatureCollection = CType(XmlSerializeUtility.Load(path, GetType(FormFeatureCollection)), FormFeatureCollection)
            Dim found As FormFeature = loaded.GetItemByKey("DRADEVIO.SetupTool.View.MainForm")
            Assert.Equal(640, found.Width)
            Assert.Equal(FormWindowState.Maximized, found.FormState)
            Assert.Null(loaded.GetItemByKey("DRADEVIO.SetupTool.View.Other"))
        Finally
            File.Delete(path)
        End Try
    End Sub

    <Fact>
    Public Sub StringChecksCountShiftJisBytesAndRefuseForeignCharacters()
        Assert.True(StringUtils.IsNumberOnly("0123"))
        Assert.False(StringUtils.IsNumberOnly("12a"))
        ' An empty string is not a number, since the check needs at least one digit.
        Assert.False(StringUtils.IsNumberOnly(""))
        Assert.True(StringUtils.IsAsciiOnly("user@example"))
        Assert.False(StringUtils.IsAsciiOnly("ユーザー"))
        Assert.Equal(3, StringUtils.GetShiftJisByteLength("abc"))
        ' Shift-JIS takes one byte for each of a, b and c, and two for each of the four katakana,
        ' so 4 × 2 = 8.
        Assert.Equal(8, StringUtils.GetShiftJisByteLength("ユーザー"))
        Assert.True(StringUtils.IsIpAddressFormat("192.168.0.255"))
        ' 256 fits the three-digit pattern but is over 255; the next case has only three parts and
        ' fails the pattern.
        Assert.False(StringUtils.IsIpAddressFormat("192.168.0.256"))
        Assert.False(StringUtils.IsIpAddressFormat("192.168.0"))
    End Sub

    <Fact>
    Public Sub PasswordDecodesWithItsKeyOnly()
        Dim cipher As String = CryptoRijndael.Encode("00:11:22:33:44:55", "secret")
        Assert.NotEqual("secret", cipher)
        Assert.Equal("secret", CryptoRijndael.Decode("00:11:22:33:44:55", cipher))
        ' Decoding with another key either throws CryptographicException, which leaves wrong as
        ' Nothing, or returns other text; either way the result must not be secret.
        Dim wrong As String = Nothing
        Try
            wrong = CryptoRijndael.Decode("66:77:88:99:AA:BB", cipher)
        Catch ex As CryptographicException
        End Try
        Assert.NotEqual("secret", wrong)
    End Sub

    <Fact>
    Public Sub IpAddressRangeKeepsItsAddressesAndRefusesBadText()
        Dim range As New IpAddressRange()
        range.StartAddress = "10.0.0.1"
        range.EndAddress = "10.0.0.9"
        ' The setter refuses text that is not an address with FormatException, so the end address
        ' stays 10.0.0.9.
        Assert.Throws(Of FormatException)(Sub() range.EndAddress = "ten.0.0.1")
        range.Separator = ""
        ' Changing the clone's start leaves the original's untouched, and with Separator set to ""
        ' ToString still joins the two addresses with " - ".
        Dim copy As IpAddressRange = range.Clone()
        copy.StartAddress = "10.0.0.5"
        Assert.Equal("10.0.0.1 - 10.0.0.9", range.ToString())
        Assert.Equal("10.0.0.5 - 10.0.0.9", copy.ToString())
    End Sub

End Class
