' Holds one property record as scalar fields plus five child objects (property address, owner
' address, NFIPInfo, adjustments and square foot), and moves it between the data layer and
' callers. Loading runs through the reader constructor: it first copies the row's columns, then
' uses the loaded property ID to fetch each child from either local or server sources. The shared
' Update and Add routines do the reverse, handing the record and its children to ThePropertyDB and
' the per-child DB classes in a fixed order, with the property row always written first.
' ThePropertyCollection is the typed list returned by getAllProperties.
Imports System.Data
Imports System.Data.Common
Public Class TheProperty
	Private m_ThePropertyID As String
	Private m_OriginalDataBaseID As String
	Private m_ResidenceTypeID As Integer
	Private m_StoriesID As Integer
	Private m_StructureUseID As Integer
	Private m_QualityID As Integer
	Private m_ParcelNumber As String
	Private m_LotNumber As String
	Private m_Subdivision As String
	Private m_YearOfConstruction As String
	''' <summary>
	''' Coordinates, year, elevation and similar values are kept as text exactly as read with CStr;
	''' nothing here parses or range-checks them.
	''' </summary>
	Private m_Longitude As String
	Private m_Latitude As String
	Private m_Datum As String
	Private m_StructureType As String
	Private m_FloorElevation As String
	Private m_ResidenceInformation As String
	''' <summary>
	''' The child objects are created when the instance is built, so a freshly constructed property
	''' returns non-Nothing children until a setter or constructor replaces them.
	''' </summary>
	Private m_ThePropertyAddress As New ThePropertyAddress
	Private m_OwnerAddress As New OwnerAddress
	Private m_NFIPInfo As New NFIPInfo
	Private m_TheAdjustments As New Adjustments
	Private m_TheSquareFoot As New SquareFoot
	Private m_IsOverwritable As Boolean
	Private m_DateOfModification As Date

	Public Property ThePropertyID() As String
		Get
			Return m_ThePropertyID
		End Get
		Set(ByVal Value As String)
			m_ThePropertyID = Value
		End Set
	End Property

	Public Property OriginalDataBaseID() As String
		Get
			Return m_OriginalDataBaseID
		End Get
		Set(ByVal Value As String)
			m_OriginalDataBaseID = Value
		End Set
	End Property

	Public Property ResidenceTypeID() As Integer
		Get
			Return m_ResidenceTypeID
		End Get
		Set(ByVal Value As Integer)
			m_ResidenceTypeID = Value
		End Set
	End Property

	Public Property StoriesID() As Integer
		Get
			Return m_StoriesID
		End Get
		Set(ByVal Value As Integer)
			m_StoriesID = Value
		End Set
	End Property

	Public Property StructureUseID() As Integer
		Get
			Return m_StructureUseID
		End Get
		Set(ByVal Value As Integer)
			m_StructureUseID = Value
		End Set
	End Property

	Public Property QualityID() As Integer
		Get
			Return m_QualityID
		End Get
		Set(ByVal Value As Integer)
			m_QualityID = Value
		End Set
	End Property

	Public Property ParcelNumber() As String
		Get
			Return m_ParcelNumber
		End Get
		Set(ByVal Value As String)
			m_ParcelNumber = Value
		End Set
	End Property

	Public Property LotNumber() As String
		Get
			Return m_LotNumber
		End Get
		Set(ByVal Value As String)
			m_LotNumber = Value
		End Set
	End Property

	Public Property Subdivision() As String
		Get
			Return m_Subdivision
		End Get
		Set(ByVal Value As String)
			m_Subdivision = Value
		End Set
	End Property

	Public Property YearOfConstruction() As String
		Get
			Return m_YearOfConstruction
		End Get
		Set(ByVal Value As String)
			m_YearOfConstruction = Value
		End Set
	End Property

	Public Property Longitude() As String
		Get
			Return m_Longitude
		End Get
		Set(ByVal Value As String)
			m_Longitude = Value
		End Set
	End Property

	Public Property Latitude() As String
		Get
			Return m_Latitude
		End Get
		Set(ByVal Value As String)
			m_Latitude = Value
		End Set
	End Property

	Public Property Datum() As String
		Get
			Return m_Datum
		End Get
		Set(ByVal Value As String)
			m_Datum = Value
		End Set
	End Property

	Public Property StructureType() As String
		Get
			Return m_StructureType
		End Get
		Set(ByVal Value As String)
			m_StructureType = Value
		End Set
	End Property

	Public Property FloorElevation() As String
		Get
			Return m_FloorElevation
		End Get
		Set(ByVal Value As String)
			m_FloorElevation = Value
		End Set
	End Property

	Public Property ResidenceInformation() As String
		Get
			Return m_ResidenceInformation
		End Get
		Set(ByVal Value As String)
			m_ResidenceInformation = Value
		End Set
	End Property
	Public Property ThePropertyAddress() As ThePropertyAddress
		Get
			Return m_ThePropertyAddress
		End Get
		Set(ByVal value As ThePropertyAddress)
			m_ThePropertyAddress = value
		End Set
	End Property

	Public Property OwnerAddress() As OwnerAddress
		Get
			Return m_OwnerAddress
		End Get
		Set(ByVal value As OwnerAddress)
			m_OwnerAddress = value
		End Set
	End Property

	Public Property NFIPInfo() As NFIPInfo
		Get
			Return m_NFIPInfo
		End Get
		Set(ByVal value As NFIPInfo)
			m_NFIPInfo = value
		End Set
	End Property

	Public Property TheAdjustments() As Adjustments
		Get
			Return m_TheAdjustments
		End Get
		Set(ByVal value As Adjustments)
			m_TheAdjustments = value
		End Set
	End Property

	Public Property TheSquareFoot() As SquareFoot
		Get
			Return m_TheSquareFoot
		End Get
		Set(ByVal value As SquareFoot)
			m_TheSquareFoot = value
		End Set
	End Property

	Public Property IsOverwritable() As Boolean
		Get
			Return m_IsOverwritable
		End Get
		Set(ByVal Value As Boolean)
			m_IsOverwritable = Value
		End Set
	End Property

	Public Property DateOfModification() As Date
		Get
			Return m_DateOfModification
		End Get
		Set(ByVal Value As Date)
			m_DateOfModification = Value
		End Set
	End Property
	Public Sub New()

	End Sub

	'clone constructor
	Public Sub New(ByVal TheProperty As TheProperty)
		' The child objects are assigned rather than rebuilt, so the clone refers to whatever
		' objects the source held. Passing Nothing fails on the first member access.
		With TheProperty
			m_ThePropertyID = .ThePropertyID
			m_OriginalDataBaseID = .OriginalDataBaseID
			m_ResidenceTypeID = .ResidenceTypeID
			m_StoriesID = .StoriesID
			m_StructureUseID = .StructureUseID
			m_QualityID = .QualityID
			m_ParcelNumber = .ParcelNumber
			m_LotNumber = .LotNumber
			m_Subdivision = .Subdivision
			m_YearOfConstruction = .YearOfConstruction
			m_Longitude = .Longitude
			m_Latitude = .Latitude
			m_Datum = .Datum
			m_StructureType = .StructureType
			m_FloorElevation = .FloorElevation
			m_ResidenceInformation = .ResidenceInformation
			m_ThePropertyAddress = .ThePropertyAddress
			m_OwnerAddress = .OwnerAddress
			m_NFIPInfo = .NFIPInfo
			m_TheAdjustments = .TheAdjustments
			m_TheSquareFoot = .TheSquareFoot
			m_IsOverwritable = .IsOverwritable
			m_DateOfModification = .DateOfModification
		End With
	End Sub

''' <summary>
''' Expects a reader already positioned on a row. Each column is copied only when it is not DBNull,
''' so a null column leaves the field at its type default (Nothing, 0, False or the zero Date).
''' Asking for a column name the row lacks makes reader.Item throw. Any TheDataBase value other than
''' exactly "Local", for example "Server", takes the server branch.
''' </summary>
Public Sub New(ByVal reader As OleDb.OleDbDataReader, Optional ByVal TheDataBase As String = "Local")
    With New TheProperty
			Dim e as Exception

        ' The column is named PropertyID, and later the value becomes ThePropertyID. It must be
        ' read before the child lookups below, because every one of them is keyed by it.
        If Not IsDBNull(reader.Item("PropertyID")) Then m_ThePropertyID = CStr(reader.Item("PropertyID"))
        If Not IsDBNull(reader.Item("OriginalDataBaseID")) Then m_OriginalDataBaseID = CStr(reader.Item("OriginalDataBaseID"))
        If Not IsDBNull(reader.Item("ResidenceTypeID")) Then m_ResidenceTypeID = CInt(reader.Item("ResidenceTypeID"))
        If Not IsDBNull(reader.Item("StoriesID")) Then m_StoriesID = CInt(reader.Item("StoriesID"))
        If Not IsDBNull(reader.Item("StructureUseID")) Then m_StructureUseID = CInt(reader.Item("StructureUseID"))
        If Not IsDBNull(reader.Item("QualityID")) Then m_QualityID = CInt(reader.Item("QualityID"))
		If Not IsDBNull(reader.Item("ParcelNumber")) Then m_ParcelNumber = CStr(reader.Item("ParcelNumber"))
        If Not IsDBNull(reader.Item("LotNumber")) Then m_LotNumber = CStr(reader.Item("LotNumber"))
        If Not IsDBNull(reader.Item("Subdivision")) Then m_Subdivision = CStr(reader.Item("Subdivision"))
        If Not IsDBNull(reader.Item("YearOfConstruction")) Then m_YearOfConstruction = CStr(reader.Item("YearOfConstruction"))
        If Not IsDBNull(reader.Item("Longitude")) Then m_Longitude = CStr(reader.Item("Longitude"))
        If Not IsDBNull(reader.Item("Latitude")) Then m_Latitude = CStr(reader.Item("Latitude"))
        If Not IsDBNull(reader.Item("Datum")) Then m_Datum = CStr(reader.Item("Datum"))
        If Not IsDBNull(reader.Item("StructureType")) Then m_StructureType = CStr(reader.Item("StructureType"))
        If Not IsDBNull(reader.Item("FloorElevation")) Then m_FloorElevation = CStr(reader.Item("FloorElevation"))
        If Not IsDBNull(reader.Item("ResidenceInformation")) Then m_ResidenceInformation = CStr(reader.Item("ResidenceInformation"))
        If Not IsDBNull(reader.Item("IsOverWritable")) Then m_IsOverwritable = CBool(reader.Item("IsOverWritable"))
        ' The column name DateOfLastModification differs from the property name
        ' DateOfModification.
        If Not IsDBNull(reader.Item("DateOfLastModification")) Then m_DateOfModification = CDate(reader.Item("DateOfLastModification"))
	If TheDataBase = "Local" Then
		Try
		    ' The "Property" tag matches the one AddBasePropertyInfo uses when it stores square
		    ' footage, so both sides must change together. If this lookup throws, the exception is
		    ' kept in e and loading continues, and m_TheSquareFoot keeps the empty SquareFoot from
		    ' its field initializer.
		    m_TheSquareFoot = SquareFoot.getSquareFootForProperty(m_ThePropertyID,"Property")
		Catch ex As System.Exception
		    e = ex
		End Try
		' Unlike the square foot lookup, these local lookups and the whole server branch have no
		' handler, so their exceptions propagate out of the constructor.
		m_ThePropertyAddress = ThePropertyAddress.getPropertyAddress_PropertyID(m_ThePropertyID)
		m_OwnerAddress = OwnerAddress.getOwnerAddress_PropertyID(m_ThePropertyID)
		m_NFIPInfo = NFIPInfo.getNFIPInfoByPropertyID(m_ThePropertyID)
		m_TheAdjustments = Adjustments.getAllAdjustmentsByPropertyID(m_ThePropertyID)
	else
                m_TheSquareFoot = SquareFoot.getSquareFootForPropertyFromServer(m_ThePropertyID,"Property")
		m_ThePropertyAddress = ThePropertyAddress.getPropertyAddress_PropertyIDFromServer(m_ThePropertyID)
		m_OwnerAddress = OwnerAddress.getOwnerAddress_PropertyIDFromServer(m_ThePropertyID)
		m_NFIPInfo = NFIPInfo.getNFIPInfoByPropertyIDFromServer(m_ThePropertyID)
		m_TheAdjustments = Adjustments.getAllAdjustmentsByPropertyIDFromServer(m_ThePropertyID)
	End If

		End With
    End Sub

    ''' <summary>
    ''' Copies every item from the ThePropertyDB result into a new collection. The caller gets a
    ''' list separate from the data layer's, though it holds the same item objects.
    ''' </summary>
    Public Shared Function getAllProperties() As ThePropertyCollection
        Dim thePropertyCollection As ThePropertyCollection = New ThePropertyCollection
        thePropertyCollection = ThePropertyDB.getAllProperties
        Dim localThePropertyCollection As ThePropertyCollection = New ThePropertyCollection
        Dim TheProperty As TheProperty
		For Each TheProperty In thePropertyCollection
            localThePropertyCollection.add(TheProperty)
        Next
        Return localThePropertyCollection
    End Function
    Public Shared Function getAllPropertiesAsTable() As DataTable
        Return ThePropertyDB.getAllPropertiesAsTable
    End Function
    ''' <summary>
    ''' Which constructor runs depends on the type ThePropertyDB.getTheProperty returns. If it is a
    ''' reader, the default "Local" branch loads the children.
    ''' </summary>
    Public Shared Function getTheProperty(ByVal PropertyID As String) As TheProperty
        Return New TheProperty(ThePropertyDB.getTheProperty(PropertyID))
    End Function
    ''' <summary>
    ''' Builds the instance from the server-side lookup, the same way getTheProperty does for the
    ''' local one.
    ''' </summary>
    Public Shared Function getThePropertyFromServer(ByVal PropertyID As String) As TheProperty
        Return New TheProperty(ThePropertyDB.getThePropertyFromServer(PropertyID))
    End Function
    ''' <summary>
    ''' Updates the local property row and then passes each child to its DB class's Add routine.
    ''' Square footage is not written here.
    ''' </summary>
    Public Shared Sub UpdateProperty(ByVal saveProperty As TheProperty, Optional ByVal AssessmentID As String = Nothing)
        ThePropertyDB.updProperty(saveProperty)
        AdjustmentsDB.AddAdjustments(saveProperty.TheAdjustments)
        NFIPInfoDB.AddNFIPInfo(saveProperty.NFIPInfo)
        ThePropertyAddressDB.AddPropertyAddress(saveProperty.ThePropertyAddress)
        OwnerAddressDB.AddOwnerAddress(saveProperty.OwnerAddress)

    End Sub
    ''' <summary>
    ''' Targets the server. Unlike UpdatePropertyServer, it sends the children through the Update
    ''' routines rather than the Add routines.
    ''' </summary>
    Public Shared Sub UpdateAssignmentPropertyServer(ByVal saveProperty As TheProperty, Optional ByVal AssessmentID As String = Nothing)
        ThePropertyDB.updPropertyServer(saveProperty)
        AdjustmentsDB.UpdateAdjustmentsServer(saveProperty.TheAdjustments)
        NFIPInfoDB.UpdateNFIPInfoServer(saveProperty.NFIPInfo)
        ThePropertyAddressDB.UpdatePropertyAddressServer(saveProperty.ThePropertyAddress)
        OwnerAddressDB.UpdateOwnerAddressServer(saveProperty.OwnerAddress)

    End Sub
    ''' <summary>
    ''' Same order as UpdateProperty but against the server, with the children sent through the
    ''' Add…Server routines.
    ''' </summary>
    Public Shared Sub UpdatePropertyServer(ByVal saveProperty As TheProperty, Optional ByVal AssessmentID As String = Nothing)
        ThePropertyDB.updPropertyServer(saveProperty)
        AdjustmentsDB.AddAdjustmentsServer(saveProperty.TheAdjustments)
        NFIPInfoDB.AddNFIPInfoServer(saveProperty.NFIPInfo)
        ThePropertyAddressDB.AddPropertyAddressServer(saveProperty.ThePropertyAddress)
        OwnerAddressDB.AddOwnerAddressServer(saveProperty.OwnerAddress)

    End Sub
    ''' <summary>
    ''' Writes only the property row to the server; the child records there are left as they are.
    ''' </summary>
    Public Shared Sub UpdateOnlyPropertyServer(ByVal saveProperty As TheProperty, Optional ByVal AssessmentID As String = Nothing)
        ThePropertyDB.updPropertyServer(saveProperty)

    End Sub
    ''' <summary>
    ''' This is the only save routine that catches errors. The failure is shown in a message box and
    ''' not rethrown, so callers cannot tell the save failed. Steps that finished before the failing
    ''' one stay written, and the steps after it are skipped.
    ''' </summary>
    Public Shared Sub UpdateFullProperty(ByVal saveProperty As TheProperty, Optional ByVal AssessmentID As String = Nothing)
        Try
            ThePropertyDB.updProperty(saveProperty)
            AdjustmentsDB.UpdateAdjustments(saveProperty.TheAdjustments)
            NFIPInfoDB.UpdateNFIPInfo(saveProperty.NFIPInfo)
            ThePropertyAddressDB.UpdatePropertyAddress(saveProperty.ThePropertyAddress)
            OwnerAddressDB.UpdateOwnerAddress(saveProperty.OwnerAddress)
        Catch ex As Exception
            MsgBox("Error on save. Message : " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Inserts the row and then updates it, so the fields are written by both the insert and the
    ''' update routines. The property row is created before any child, and square footage is stored
    ''' under the property ID with the "Property" tag that the reader constructor looks up.
    ''' </summary>
    Public Shared Sub AddBasePropertyInfo(ByVal theProperty As TheProperty)
        ThePropertyDB.AddProperty(theProperty)
        ThePropertyDB.updProperty(theProperty)
        AdjustmentsDB.AddAdjustments(theProperty.TheAdjustments)
        ThePropertyAddressDB.AddBasicPropertyAddress(theProperty.ThePropertyAddress)
		' Addresses follow the same pattern: a basic insert first, then an update that writes the
		' full record.
		ThePropertyAddressDB.UpdatePropertyAddress(theProperty.ThePropertyAddress)
        OwnerAddressDB.AddBasicOwnerAddress(theProperty.OwnerAddress)
		OwnerAddressDB.UpdateOwnerAddress(theProperty.OwnerAddress)
        NFIPInfoDB.AddNFIPInfo(theProperty.NFIPInfo)
        SquareFoot.AddSquareFootForProperty(theProperty.theSquareFoot,theProperty.thePropertyID,"Property")
    End Sub
    ''' <summary>
    ''' Server counterpart of AddBasePropertyInfo, using single insert calls with no follow-up
    ''' update. Square footage goes through AddSquareFootToAssignment, which receives no property ID
    ''' or tag.
    ''' </summary>
    Public Shared Sub AddBasePropertyInfoFromAssignment(ByVal theProperty As TheProperty)
        ThePropertyDB.AddPropertyServer(theProperty)
        AdjustmentsDB.AddAdjustmentsServer(theProperty.TheAdjustments)
        ThePropertyAddressDB.AddPropertyAddressServer(theProperty.ThePropertyAddress)
        OwnerAddressDB.AddOwnerAddressServer(theProperty.OwnerAddress)
        NFIPInfoDB.AddNFIPInfoServer(theProperty.NFIPInfo)
        SquareFoot.AddSquareFootToAssignment(theProperty.TheSquareFoot)
    End Sub
End Class

''' <summary>
''' Typed wrapper over CollectionBase. Items are added and read by position in insertion order.
''' </summary>
Public Class ThePropertyCollection
    Inherits CollectionBase
    Public Sub New()
    End Sub
    ''' <summary>
    ''' Casts the stored entry back to TheProperty. An index outside 0 to Count - 1 throws from
    ''' InnerList.
    ''' </summary>
    Public Function item(ByVal index As Integer) As TheProperty
        Return CType(InnerList(index), TheProperty)
    End Function
    ''' <summary>
    ''' Returns the zero-based position at which the item was stored. Duplicates and Nothing are
    ''' accepted as given.
    ''' </summary>
    Public Function add(ByVal item As TheProperty) As Integer
        Return InnerList.Add(item)
    End Function
End Class
