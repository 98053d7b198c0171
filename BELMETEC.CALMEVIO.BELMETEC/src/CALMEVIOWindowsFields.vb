Namespace Windows

    ''' <summary>
    ''' The field IDs under which an assessment override is stored (AssessmentOverride.PropertyFieldID).
    ''' </summary>
    Public Enum CALMEVIOWindowsFields
        ''' <summary>
        ''' Each value is the ID saved with an override, so renumbering a member would point
        ''' existing stored overrides at a different field; the numbers skip some values, and a new
        ''' member needs one that is not used here.
        ''' </summary>
        ResidenceType = 1
        Quality = 4
        ParcelNumber = 5
        LotNumber = 6
        Subdivision = 7
        YearOfConstruction = 8
        Longitude = 9
        ''' <summary>
        ''' The property address fields run from 15 to 25 with no gaps.
        ''' </summary>
        Latitude = 10
        Datum = 11
        FloorElevation = 13
        ResidenceInformation = 14
        PropertyAddressFirstName = 15
        PropertyAddressLastName = 16
        PropertyAddressAddressLine1 = 17
        PropertyAddressAddressLine2 = 18
        PropertyAddressStreetSuffix = 19
        PropertyAddressCounty = 20
        PropertyAddressState = 21
        PropertyAddressZip = 22
        PropertyAddressCity = 23
        PropertyAddressPhone = 24
        PropertyAddressCellPhone = 25
        NFIPFloodwayID = 28
        NFIPFirmZoneID = 29
        NFIPFirmPanelNumber = 30
        NFIPFirmPanelDate = 31
        NFIPBaseFloodElevation = 32
        NFIPSuffix = 33
        NFIPCommunityName = 34
        NFIPCommunityNameID = 35
        AdjustmentsFoundation = 36
        AdjustmentsRoofing = 37
        AdjustmentsSuperstructure = 38
        AdjustmentsHVAC = 39
        AdjustmentsExteriorFinish = 42
        AdjustmentsStory = 43
        ''' <summary>
        ''' Owner fields 49 to 58 keep the property address order at an offset of 34, so Zip is 22
        ''' for the property and 56 for the owner. There is no owner cell phone, and care-of and the
        ''' same-as checkbox take 60 and 64.
        ''' </summary>
        OwnerAddressFirstName = 49
        OwnerAddressLastName = 50
        OwnerAddressAddressLine1 = 51
        OwnerAddressAddressLine2 = 52
        OwnerAddressStreetSuffix = 53
        OwnerAddressCounty = 54
        OwnerAddressState = 55
        OwnerAddressZip = 56
        OwnerAddressCity = 57
        OwnerAddressPhone = 58
        OwnerAddressCareOf = 60
        OwnerAddressSameChecked = 64
    End Enum

End Namespace
