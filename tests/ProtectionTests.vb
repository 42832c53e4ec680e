''' <summary>
''' Checks the licence record class and the comparison and unpacking done by the protection class.
''' Each test feeds comma-separated KEY=value text to the record constructor and reads back its
''' fields or hands the records to the protection methods. One saved record serves as the reference
''' that every candidate record in the comparison test is checked against.
''' </summary>
Public Class ProtectionTests

    Private Shared Function RegData(ByVal sRegData As String) As clsRegData
        Return New clsRegData(sRegData)
    End Function

    ''' <summary>
    ''' NE and PR occur twice each, and every field ends with a comma, including the last, so
    ''' repeated keys must collect into arrays.
    ''' </summary>
    Private Const sSaved As String = "RN=Jane Doe,RT=Commercial,PN=uidMaker,VE=1.2.0.0,NE=00:1A:2B:3C:4D:5E,NE=02:FC:00:00:00:01,PR=AAAA,PR=BBBB,"

    <Fact>
    Public Sub SavedStringParsesIntoItsFields()
        Dim oReg As clsRegData = RegData(sSaved)
        Assert.Equal("Jane Doe", oReg.sRegName)
        Assert.Equal("Commercial", oReg.sRegType)
        Assert.Equal("uidMaker", oReg.sProductName)
        Assert.Equal("1.2.0.0", oReg.sVersion)
        Assert.Equal({"00:1A:2B:3C:4D:5E", "02:FC:00:00:00:01"}, oReg.sNetwork)
        Assert.Equal({"AAAA", "BBBB"}, oReg.sProcessor)
        ' ToString must rebuild the input exactly, keeping field order, repeats and the trailing
        ' comma.
        Assert.Equal(sSaved, oReg.ToString())
    End Sub

    <Fact>
    Public Sub CompareNeedsTheSameOwnerProductMajorVersionAndOneCommonDevice()
        Dim oProtection As New clsProtection
        Dim oSaved As clsRegData = RegData(sSaved)
        Assert.True(oProtection.compareRegData(RegData("RN=Jane Doe,RT=Commercial,PN=uidMaker,VE=1.5.3.0,NE=02:FC:00:00:00:01,PR=BBBB,"), oSaved))

        ' Each candidate breaks one condition: major version 2, owner, type, product, an unknown
        ' adapter, an unknown processor, and no devices at all. The fifth and sixth cases show
        ' that a common adapter and a common processor are both needed.
        For Each sOther As String In {"RN=Jane Doe,RT=Commercial,PN=uidMaker,VE=2.2.0.0,NE=02:FC:00:00:00:01,PR=BBBB,",
                                      "RN=John Doe,RT=Commercial,PN=uidMaker,VE=1.2.0.0,NE=02:FC:00:00:00:01,PR=BBBB,",
                                      "RN=Jane Doe,RT=Personal,PN=uidMaker,VE=1.2.0.0,NE=02:FC:00:00:00:01,PR=BBBB,",
                                      "RN=Jane Doe,RT=Commercial,PN=otherMaker,VE=1.2.0.0,NE=02:FC:00:00:00:01,PR=BBBB,",
                                      "RN=Jane Doe,RT=Commercial,PN=uidMaker,VE=1.2.0.0,NE=02:FC:00:00:00:09,PR=BBBB,",
                                      "RN=Jane Doe,RT=Commercial,PN=uidMaker,VE=1.2.0.0,NE=02:FC:00:00:00:01,PR=CCCC,",
                                      "RN=Jane Doe,RT=Commercial,PN=uidMaker,VE=1.2.0.0,"}
            ' The candidate is passed as the message so that a failure names the case.
            Assert.False(oProtection.compareRegData(RegData(sOther), oSaved), sOther)
        Next
    End Sub

    <Fact>
    Public Sub UnpackOfTextThatIsNoLicenceIsEmpty()
        Dim oProtection As New clsProtection
        ' Text that is not a licence yields an empty string rather than an exception.
        Assert.Equal("", oProtection.unpackRegString("this is no licence"))
    End Sub

End Class
