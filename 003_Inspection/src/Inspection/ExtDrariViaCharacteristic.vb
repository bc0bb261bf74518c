' Models one inspection characteristic, a numbered and ballooned item that hangs under a parent
' CAD object and carries sampling data, tolerance strings, sheet and view placement, grouping data
' and localized display labels for a grid and a virtual tree. Shared helpers build balloon numbers
' from a prefix, number and suffix, tag a list of characteristics with one new group GUID or clear
' it again, clone a characteristic, and carry user-entered data from an old characteristic onto a
' re-detected one. Selection flows upward: setting State updates the Selected flag and can push
' Selected or NotSelected to the parent. Setters for the enum-typed properties keep the matching
' display strings in step, while the ValueString and View setters read the current type and view
' index, so those must be set first.
Imports SolidWorks.Interop.sldworks
Imports SolidWorks.Interop.swconst
Imports System.ComponentModel

Namespace Inspection
''' <summary>
''' Only BalloonNumber raises PropertyChanged in this class; changes to every other property go
''' unannounced to bound controls.
''' </summary>
<System.Runtime.InteropServices.ComVisible(False)> _
Public Class ExtDrariViaCharacteristic
    Inherits ExtBalloonedCADObject
    Implements iExtAttribute, INotifyPropertyChanged

#Region "Pelvonor Dataset Constants"
    ''' <summary>
    ''' CharNo_Field and ValueString_Field are compared with the tree column names in
    ''' VirtualTreeGetCellValue and VirtualTreeSetCellValue; a column with any other name is neither
    ''' read nor written by those two methods.
    ''' </summary>
    Public Const ValueString_Field As String = "ValueString"
    Public Const CharNo_Field As String = "#"
    Public Const Key_Field As String = "Key"
    Public Const Classification_Field As String = "Classification"
    Public Const Selected_Field As String = "Selected"
    Public Const Method_Field As String = "InspectionMethod"
    Public Const AQL_Field As String = "AQL"
    Public Const Reference_Field As String = "Reference"
    Public Const Quantity_Field As String = "Quantity"
    ''' <summary>
    ''' Floor for the group size: it is the starting value of mCharacteristicAmountInGroup, the
    ''' value ResetCharacteristicAmountInGroup restores, and the threshold that
    ''' CharacteristicAmountInGroupBeforeUngrouping compares against.
    ''' </summary>
    Private Const Minimum_Chracacteristic_Amount_In_Group As UInt32 = 1
#End Region

#Region " Member Variables "

    Private mBackupAttributeNumber As String = ""

    ''' <summary>
    ''' The sampling values from here to mReject are copied by Preserve only when
    ''' clearOldCharacteristicInfo is False.
    ''' </summary>
    Private mLotSize As Integer
    Private mAql As String = ""
    Private mSampleSize As Short
    Private mAccept As Short
    Private mReject As Short
    Private mInspectionMethod As String = ""
    Private mProcess As String = ""
    ''' <summary>
    ''' Preserve copies this onto a re-detected characteristic, so the creation order survives an
    ''' update.
    ''' </summary>
    Private mCreationId As Integer = 0

    ''' <summary>
    ''' Starts True, which agrees with the Selected state the public constructor writes; the State
    ''' setter overwrites it for the Selected, NotSelected and NewlyDetected states.
    ''' </summary>
    Private mSelected As Boolean = True
    Private mManuallyAdded As Boolean = False

    Private mIexPrefix As String = ""
    Private mType As ExtAttributeType_e = ExtAttributeType_e.Dimension
    Private mAttributePrefix As String = ""
    Private mAttributeSuffix As String = ""
    ''' <summary>
    ''' Both occurrence counts start at 1, and Preserve treats any difference between them as a user
    ''' edit worth keeping.
    ''' </summary>
    Private moriginalAttributeOccurrences As Integer = 1
    Private mAttributeOccurrences As Integer = 1
    Private mAttributeOccurrencesReadOnly As Boolean = False
    Private mCalloutBefore As String = ""
    Private mCalloutAfter As String = ""
    Private mValueStr As String = ""
    Private mValueClean As String = ""
    Private mName As String = ""
    Private mAttributeNumber As String = ""
    Private mBalloonNumber As String = ""
    Private mSubGroup As Integer = 0
    Private mGroupGUID As String = ""
    Private mSubLevel As Integer = 0
    Private mUnitsStr As String = ""
    Private mPlusTolValueStr As String = ""
    Private mMinusTolValueStr As String = ""
    Private mDimUpperLimitStr As String = ""
    Private mDimLowerLimitStr As String = ""
    Private mComment As String = ""
    Private mReference As Boolean = False
    Private mKey As Boolean = False
    ''' <summary>
    ''' Default classification; the initializer of mDisplayClassification below uses the same enum
    ''' value, so the label matches before any setter runs.
    ''' </summary>
    Private mClassification As ExtAttributeClassification_e = ExtAttributeClassification_e.Critical
    Private mSubType As ExtAttributeSubType_e = ExtAttributeSubType_e.NA
    Private mIsToleranced As Boolean = True
    Private mIsUserDefined As Boolean = False
    Private mIsMarkForBallooning As Boolean = False
    Private mOperationName As String = ""
    ''' <summary>
    ''' Stays -1 until a grid row handle is stored through IndexInGridView.
    ''' </summary>
    Private mIndexInGridView As Integer = -1
    Private mLockBalloonNumber As Boolean = False

    Private mSheet As String = ""
    Private mSheetIndex As Integer = 0
    Private mView As String = ""
    ''' <summary>
    ''' A value of -1 here makes the View setter store the upper-cased NA text instead of the name
    ''' it is given.
    ''' </summary>
    Private mViewIndex As Integer = 0
    Private mGuid As String = ""
    'Item count for this object's parent attribute e.g only 1 item for an attribute and 3 items for a note.
    'This item count is different then the total items for this object's parent e.g 3 items for a note but 1
    'attribute for that note (this is the behavior for notes with multiple lines).
    Private mSubItemCnt As Integer = 0
    Private mOwnerType As ExtAttributeOwnerType_e = ExtAttributeOwnerType_e.DrawingSheet
    Private mXLocation As Double
    Private mYLocation As Double
    Private mZLocation As Double
    Private mYRange As Double
    Private mR As Double
    Private mTheta As Double
    Private mGridLocation As String
    Private mTextAngle As Double
    Private mOLDID As Boolean
    Private mDimensionTextHeight As Double
    Private mDimensionTextWidth As Double
    Private mIsMultilineText As Boolean
    Private mBalloonXLocation As Double = 0
    Private mBalloonYLocation As Double = 0
    Private mZone As String = ""
    Private mExploded As Boolean = False
    Private mInHoleTable As Boolean = False
    'GridControl Property or Binding Field
    Private mDisplayType As String = EnumLocalizer.TranslateTypeToString(ExtAttributeType_e.Dimension)
    ''' <summary>
    ''' These display strings start from the same enum defaults as mType and mSubType, so the grid
    ''' shows matching text even if the type setters are never called.
    ''' </summary>
    Private mDisplaySubType As String = EnumLocalizer.TranslateSubTypeToString(ExtAttributeSubType_e.NA)
    'GridControl Property or Binding Field
    Private mDisplayClassification As String = EnumLocalizer.TranslateClassificationToString(ExtAttributeClassification_e.Critical)
    ''' <summary>
    ''' Set through CharacteristicAmountInGroupBeforeUngrouping, whose setter also updates
    ''' IsMarkedForUngrouping, so assign it there and not here directly.
    ''' </summary>
    Private mCharacteristicAmountInGroup As UInt32 = Minimum_Chracacteristic_Amount_In_Group

#End Region

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    ''' <summary>
    ''' Raised with the property name given, for example "BalloonNumber", which bound controls use
    ''' to refresh only that column.
    ''' </summary>
    Private Sub NotifyPropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
    End Sub

    ''' <summary>
    ''' Blocks parameterless construction from outside; Copy makes instances without calling any
    ''' constructor, because MemberwiseClone does not run one.
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' Links the new characteristic to its parent through the base field parentCore and records the
    ''' name and GUID used later by Equals.
    ''' </summary>
    Public Sub New(ByVal parent As ExtCADObject, ByVal characteristicName As String, ByVal guid As String)
        parentCore = parent
        mName = characteristicName
        mGuid = guid
        ' Written to mState directly, so the State setter does not run: the parent is not told to
        ' become Selected, and mSelected keeps its default True.
        mState = ExtCADObjectState.Selected
    End Sub

    ''' <summary>
    ''' Stores the number, prefix and suffix, then builds BalloonNumber from them; a Nothing
    ''' characteristic is ignored without error.
    ''' </summary>
    Public Shared Sub GenerateBalloonNumber(ByRef characteristic As ExtDrariViaCharacteristic, ByVal charNo As String, ByVal prefix As String, Optional ByVal suffix As String = "", Optional ByVal balloonNo As String = "")

        If characteristic Is Nothing Then Exit Sub

        characteristic.AttributeNumber = charNo
        characteristic.AttributePrefix = prefix
        characteristic.AttributeSuffix = suffix

        ' An explicit balloonNo replaces the number in the balloon text only, for example prefix
        ' "R", charNo "1", suffix "LEFT" and balloonNo "5" give BalloonNumber "R5LEFT" while
        ' AttributeNumber stays "1"; without balloonNo the result is "R1LEFT".
        If Not String.IsNullOrEmpty(balloonNo) Then
            characteristic.BalloonNumber = characteristic.AttributePrefix & balloonNo & characteristic.AttributeSuffix
        Else
            characteristic.BalloonNumber = characteristic.AttributePrefix & characteristic.AttributeNumber & characteristic.AttributeSuffix
        End If

    End Sub

    ''' <summary>
    ''' Returns the new group GUID string, or Nothing when the list is Nothing; an empty list still
    ''' gets a fresh GUID back even though nothing was tagged.
    ''' </summary>
    Public Shared Function Group(ByRef characteristicsToGroup As BindingList(Of ExtDrariViaCharacteristic), ByVal sharedBalloon As Boolean) As String

        Group = Nothing

        If characteristicsToGroup IsNot Nothing Then
            ' A new GUID for each call means two separate Group calls never share a group, even
            ' for the same characteristics.
            Dim balloonGuid As System.Guid = System.Guid.NewGuid
            Group = balloonGuid.ToString
            Dim characteristic As ExtDrariViaCharacteristic
            For Each characteristic In characteristicsToGroup
                characteristic.GroupGUID = Group
                characteristic.HasSharedBalloon = sharedBalloon
            Next
        End If

    End Function

    ''' <summary>
    ''' Returns the GroupGUID the last item in the list held before it was cleared, or Nothing for a
    ''' Nothing or empty list.
    ''' </summary>
    Public Shared Function UnGroup(ByRef characteristicsToUngroup As BindingList(Of ExtDrariViaCharacteristic)) As String

        UnGroup = Nothing

        Dim sharedBalloonGroupedCharCount As Integer
        If characteristicsToUngroup IsNot Nothing Then

            'Store the Amount of SharedBalloon Grouped Characteristics in order to decide whether to 
            'keep the BalloonNumber locked or not while ungrouping.
            sharedBalloonGroupedCharCount = characteristicsToUngroup.Count

            Dim characteristic As ExtDrariViaCharacteristic
            For Each characteristic In characteristicsToUngroup

                ' Taken before the clear on the next line; otherwise the return value would always
                ' be an empty string.
                UnGroup = characteristic.GroupGUID

                characteristic.GroupGUID = ""
                characteristic.HasSharedBalloon = False
                ' Every item gets the full list count, for example 3 for a group of three, which
                ' marks each one for ungrouping; a list of one writes 1 and leaves
                ' IsMarkedForUngrouping False.
                characteristic.CharacteristicAmountInGroupBeforeUngrouping = sharedBalloonGroupedCharCount
                characteristic.Exploded = False

            Next
        End If

    End Function

    ''' <summary>
    ''' Writes each property's current value back into its backing field and rebuilds DisplayType
    ''' from the stored type, so the localized type label is refreshed even when no setter ran.
    ''' </summary>
    Public Overridable Sub resuscitate() Implements iExtAttribute.resuscitate
        mLotSize = LotSize
        mAql = AQL
        mSampleSize = SampleSize
        mAccept = Accept
        mReject = Reject
        mCreationId = mCreationId
        mSelected = Selected
        mIexPrefix = IexPrefix
        mType = AttributeType
        DisplayType = EnumLocalizer.TranslateTypeToString(mType)
        mValueStr = ValueString
        mName = Name
        mSheet = Sheet
        mView = View
        mGuid = GUID
        mComment = Comment
    End Sub

#Region " Properties "
    Public Property Accept() As Short
        Get
            Return mAccept
        End Get
        Set(ByVal newAcceptValue As Short)
            mAccept = newAcceptValue
        End Set
    End Property

    Public Property AQL() As String
        Get
            Return mAql
        End Get
        Set(ByVal newAQLValue As String)
            mAql = newAQLValue
        End Set
    End Property

    'Identifies the order at which the attribute was added
    Public Property CreationId() As Integer
        Get
            Return mCreationId
        End Get
        Set(ByVal newValue As Integer)
            mCreationId = newValue
        End Set
    End Property

    'Original Number (n for nth feature, is originally generated by XCH document)
    Public Property AttributeNumber() As String
        Get
            Return mAttributeNumber
        End Get
        Set(ByVal newValue As String)
            mAttributeNumber = newValue
        End Set
    End Property
    'Attribute preserved before ESC pressed before an InspectionNordatro process completes.
    Public Property BackupAttributeNumber() As String
        Get
            Return mBackupAttributeNumber
        End Get
        Set(ByVal newValue As String)
            mBackupAttributeNumber = newValue
        End Set
    End Property

    ''' <summary>
    ''' Raises PropertyChanged only when the text really changes, so assigning the same value again
    ''' does not refresh bound controls.
    ''' </summary>
    Public Property BalloonNumber() As String
        Get
            Return mBalloonNumber
        End Get
        Set(ByVal newValue As String)
            If mBalloonNumber <> newValue Then
                mBalloonNumber = newValue
                NotifyPropertyChanged(NameOf(BalloonNumber))
            End If
        End Set
    End Property

    Public Property SubGroup() As Integer
        Get
            Return mSubGroup
        End Get
        Set(ByVal newValue As Integer)
            mSubGroup = newValue
        End Set
    End Property

    Public Property SubLevel() As Integer
        Get
            Return mSubLevel
        End Get
        Set(ByVal newValue As Integer)
            mSubLevel = newValue
        End Set
    End Property

    Public Property AttributeOccurrences() As Integer
        Get
            Return mAttributeOccurrences
        End Get
        Set(ByVal newValue As Integer)
            mAttributeOccurrences = newValue
        End Set
    End Property

    Public Property OriginalAttributeOccurrences() As Integer
        Get
            Return moriginalAttributeOccurrences
        End Get
        Set(ByVal newValue As Integer)
            moriginalAttributeOccurrences = newValue
        End Set
    End Property

    Public Property AttributeOccurrencesReadOnly() As Boolean
        Get
            Return mAttributeOccurrencesReadOnly
        End Get
        Set(ByVal newValue As Boolean)
            mAttributeOccurrencesReadOnly = newValue
        End Set
    End Property

    Public Property AttributePrefix() As String
        Get
            Return mAttributePrefix
        End Get
        Set(ByVal newValue As String)
            mAttributePrefix = newValue
        End Set
    End Property
    ''' <summary>
    ''' Always built from AttributeNumber, so it can differ from BalloonNumber after
    ''' GenerateBalloonNumber was given an explicit balloonNo or after Preserve kept a locked
    ''' balloon number.
    ''' </summary>
    Public ReadOnly Property AttributeNumberWithText() As String
        Get
            'balloon Number with prefix and Suffix (R1LEFT)
            Return mAttributePrefix & Me.AttributeNumber & mAttributeSuffix
        End Get
    End Property
    'flag used to show indicator in grid if attribute was manually inserted by user.
    Public Property IsManuallyAdded() As Boolean Implements iExtAttribute.IsManuallyAdded
        Get
            Return mManuallyAdded
        End Get
        Set(ByVal newValue As Boolean)
            mManuallyAdded = newValue
        End Set
    End Property
    Public Property AttributeSuffix() As String
        Get
            Return mAttributeSuffix
        End Get
        Set(ByVal newValue As String)
            mAttributeSuffix = newValue
        End Set
    End Property

    ''' <summary>
    ''' Shares mType with Type, and both setters refresh DisplayType, so either property can be used
    ''' to change the type.
    ''' </summary>
    Public Overloads Property AttributeType() As ExtAttributeType_e
        Get
            Return mType
        End Get
        Set(ByVal newTypeEnumVal As ExtAttributeType_e)
            mType = newTypeEnumVal
            'whenever the type is modifed change diplaytype property accordingly
            DisplayType = EnumLocalizer.TranslateTypeToString(newTypeEnumVal)
        End Set
    End Property

    Public Property CalloutAfter() As String
        Get
            Return mCalloutAfter
        End Get
        Set(ByVal newValue As String)
            mCalloutAfter = newValue
        End Set
    End Property

    Public Property CalloutBefore() As String
        Get
            Return mCalloutBefore
        End Get
        Set(ByVal newValue As String)
            mCalloutBefore = newValue
        End Set
    End Property

    'Pelvonor classification
    Public Overloads Property Classification() As ExtAttributeClassification_e
        Get
            Return mClassification
        End Get
        Set(ByVal newClassificationEnumVal As ExtAttributeClassification_e)
            mClassification = newClassificationEnumVal
            'whenever the classification is modifed change diplayclassification property accordingly
            DisplayClassification = EnumLocalizer.TranslateClassificationToString(newClassificationEnumVal)
        End Set
    End Property

    'Gui Property Name Classification
    Public Property DisplayClassification() As String
        Get
            Return mDisplayClassification
        End Get
        Set(ByVal newValue As String)
            mDisplayClassification = newValue
        End Set
    End Property

    Public Property Comment() As String
        Get
            Return mComment
        End Get
        Set(ByVal newValue As String)
            mComment = newValue
        End Set
    End Property

    Public Property DimLowerLimitStr() As String
        Get
            Return mDimLowerLimitStr
        End Get
        Set(ByVal newValue As String)
            mDimLowerLimitStr = newValue
        End Set
    End Property

    Public Property DimUpperLimitStr() As String
        Get
            Return mDimUpperLimitStr
        End Get
        Set(ByVal newValue As String)
            mDimUpperLimitStr = newValue
        End Set
    End Property

    Public Property GridLocation() As String
        Get
            Return mGridLocation
        End Get
        Set(ByVal newValue As String)
            mGridLocation = newValue
        End Set
    End Property

    'Solidworks dimension GUID. Used to update after repositioning
    Public Overrides Property GUID() As String
        Get
            Return mGuid
        End Get
        Set(ByVal newValue As String)
            mGuid = newValue
        End Set
    End Property

    'Item count for a specific object (similar to array index, but not 0 based) that starts at 1 instead of 0.
    'For example, an inforamtion attribute for a group will only have 1 item count, but a multiline note will have
    'multiple items (1 item count for each each line).  The easiest way to know this item count item with respect
    'to the PDM table is "Item Count" e.g. Sub-Item 1, Sub-Item 2, etc.
    Public Property SubGroupIndex() As Integer
        Get
            Return mSubItemCnt
        End Get
        Set(ByVal newValue As Integer)
            mSubItemCnt = newValue
        End Set
    End Property
    'GUI property rename from IEX Attribute
    Public Property IexPrefix() As String
        Get
            Return mIexPrefix
        End Get
        Set(ByVal value As String)
            mIexPrefix = value
        End Set
    End Property
    'GUI property rename from operation
    Public Property InspectionMethod() As String
        Get
            Return mInspectionMethod
        End Get
        Set(ByVal value As String)
            mInspectionMethod = value
        End Set
    End Property
    'GUI property renamed from station
    Public Property Process() As String
        Get
            Return mProcess
        End Get
        Set(ByVal value As String)
            mProcess = value
        End Set
    End Property
    'Is the Dimension Toleranced or not? Nordatro
    Public Property IsToleranced() As Boolean
        Get
            Return mIsToleranced
        End Get
        Set(ByVal newValue As Boolean)
            mIsToleranced = newValue
        End Set
    End Property

    Public Property IsUserDefined() As Boolean
        Get
            Return mIsUserDefined
        End Get
        Set(ByVal newValue As Boolean)
            mIsUserDefined = newValue
        End Set
    End Property
    ' Mark Characteristic for ballooning - Relevant to Automatic Ballooning ONLY
    Public Property IsMarkForBallooning() As Boolean
        Get
            Return mIsMarkForBallooning
        End Get
        Set(ByVal newValue As Boolean)
            mIsMarkForBallooning = newValue
        End Set
    End Property
    ' used to pass a row handle in grid to change a record upon clicking an action item
    Public Property IndexInGridView() As Integer
        Get
            Return mIndexInGridView
        End Get
        Set(ByVal newValue As Integer)
            mIndexInGridView = newValue
        End Set
    End Property

    ''' <summary>
    ''' True when the balloon number contains a dot, for example "12.1"; "12" or a Nothing balloon
    ''' number give False.
    ''' </summary>
    Public Function IsGroupedWithSeparateBalloon() As Boolean
        Return (Not mBalloonNumber Is Nothing AndAlso mBalloonNumber.Contains("."))
    End Function
    Public Property GroupGUID() As String
        Get
            Return mGroupGUID
        End Get
        Set(ByVal newValue As String)
            mGroupGUID = newValue
        End Set
    End Property

    Public Property Key() As Boolean
        Get
            Return mKey
        End Get
        Set(ByVal newValue As Boolean)
            mKey = newValue
        End Set
    End Property

    Public Property LotSize() As Integer
        Get
            Return mLotSize
        End Get
        Set(ByVal newLotSizeValue As Integer)
            mLotSize = newLotSizeValue
        End Set
    End Property

    Public Property MinusTolValueStr() As String
        Get
            Return mMinusTolValueStr
        End Get
        Set(ByVal newValue As String)
            ' Stores the result of ExtCommonModule.AddPlusSign rather than the raw input, so
            ' reading the value back can differ from what was assigned.
            mMinusTolValueStr = ExtCommonModule.AddPlusSign(newValue)
        End Set
    End Property

    Public Overrides Property Name() As String Implements iExtAttribute.Name
        Get
            Return mName
        End Get
        Set(ByVal newValue As String)
            mName = newValue
        End Set
    End Property

    'Pelvonor- renamed from OldID to OldID
    Public Property OldID() As Boolean
        Get
            OldID = mOLDID
        End Get
        Set(ByVal newValue As Boolean)
            mOLDID = newValue
        End Set
    End Property

    'Pelvonor- Operation maybe different from station
    Public Property OperationName() As String
        Get
            Return mOperationName
        End Get
        Set(ByVal newValue As String)
            mOperationName = newValue
        End Set
    End Property

    ''' <summary>
    ''' When this is True, Preserve carries the old BalloonNumber over to the updated characteristic
    ''' instead of keeping the new one.
    ''' </summary>
    Public Property IsBalloonNumberLocked() As Boolean
        Get
            Return mLockBalloonNumber
        End Get
        Set(ByVal newValue As Boolean)
            mLockBalloonNumber = newValue
        End Set
    End Property

    Public Property OwnerType() As ExtAttributeOwnerType_e
        Get
            Return mOwnerType
        End Get
        Set(ByVal newOwnerType As ExtAttributeOwnerType_e)
            mOwnerType = newOwnerType
        End Set
    End Property

    Public Property PlusTolValueStr() As String
        Get
            Return mPlusTolValueStr
        End Get
        Set(ByVal newValue As String)
            ' Same treatment as MinusTolValueStr: the stored text is whatever
            ' ExtCommonModule.AddPlusSign returns for the input.
            mPlusTolValueStr = ExtCommonModule.AddPlusSign(newValue)
        End Set
    End Property

    Public Property R() As Double
        Get
            Return mR
        End Get
        Set(ByVal newValue As Double)
            mR = newValue
        End Set
    End Property

    Public Property Reference() As Boolean
        Get
            Return mReference
        End Get
        Set(ByVal newValue As Boolean)
            mReference = newValue
        End Set
    End Property

    Public Property Reject() As Short
        Get
            Return mReject
        End Get
        Set(ByVal newRejectValue As Short)
            mReject = newRejectValue
        End Set
    End Property

    Public Property SampleSize() As Short
        Get
            Return mSampleSize
        End Get
        Set(ByVal newSampleSizeValue As Short)
            mSampleSize = newSampleSizeValue
        End Set
    End Property

    Public Property Selected() As Boolean
        Get
            Return mSelected
        End Get
        Set(ByVal newValue As Boolean)
            mSelected = newValue
        End Set
    End Property

    Public Property Sheet() As String
        Get
            Return mSheet
        End Get
        Set(ByVal newValue As String)
            mSheet = newValue
        End Set
    End Property

    Public Property SheetIndex() As Integer
        Get
            Return mSheetIndex
        End Get
        Set(ByVal newValue As Integer)
            mSheetIndex = newValue
        End Set
    End Property
    'GUI property renamed from attribute type 
    Public Overloads Property Type() As ExtAttributeType_e
        Get
            Return mType
        End Get
        Set(ByVal newTypeEnumVal As ExtAttributeType_e)
            mType = newTypeEnumVal
            'whenever the type is modifed change diplaytype property accordingly
            DisplayType = EnumLocalizer.TranslateTypeToString(newTypeEnumVal)
        End Set
    End Property
    'GUI property rename from AttributeTypeStr
    Public Property DisplayType() As String
        Get
            Return mDisplayType
        End Get
        Set(ByVal newValue As String)
            mDisplayType = newValue
        End Set
    End Property

    'GUI property rename from AttributeSubtypeStr
    Public Property DisplaySubType() As String
        Get
            Return mDisplaySubType
        End Get
        Set(ByVal newValue As String)
            mDisplaySubType = newValue
        End Set
    End Property

    Public Property SubType() As ExtAttributeSubType_e

        Get
            Return mSubType
        End Get
        Set(ByVal newSubTypeEnumVal As ExtAttributeSubType_e)
            mSubType = newSubTypeEnumVal
            'whenever the subtype is modifed change diplaysubtype property accordingly
            DisplaySubType = EnumLocalizer.TranslateSubTypeToString(newSubTypeEnumVal)
        End Set
    End Property

    Public Property TextAngle() As Double
        Get
            Return mTextAngle
        End Get
        Set(ByVal newValue As Double)
            mTextAngle = newValue
        End Set
    End Property

    Public Property Theta() As Double
        Get
            Return mTheta
        End Get
        Set(ByVal newValue As Double)
            mTheta = newValue
        End Set
    End Property

    Public Property UnitsStr() As String
        Get
            Return mUnitsStr
        End Get
        Set(ByVal newValue As String)
            mUnitsStr = newValue
        End Set
    End Property

    Public Property ValueClean() As String
        Get
            Return mValueClean
        End Get
        Set(ByVal newValue As String)
            mValueClean = newValue
        End Set
    End Property

    Public Property ValueString() As String
        Get
            Return mValueStr
        End Get
        Set(ByVal newValueString As String)
            ' Reads the current AttributeType, so the type must be set before the value: a Note
            ' value passes straight through, and every other type first goes through
            ' ExtCommonModule.LocalizeValue.
            If AttributeType <> ExtAttributeType_e.Note Then
                'Done, so when the feature is auto-located, both #,ValueString show the correct characteristic name
                ExtCommonModule.LocalizeValue(newValueString)
            End If
            mValueStr = newValueString
        End Set
    End Property

    Public Property View() As String
        Get
            Return mView
        End Get
        Set(ByVal newValue As String)
            ' Reads mType and mViewIndex at the time of assignment, so set the type and ViewIndex
            ' first; for a Note, or when the view index is -1, the given name is dropped and the
            ' upper-cased NA text is stored.
            If mType = ExtAttributeType_e.Note Or mViewIndex = -1 Then
                mView = AppStrings.txtNA.ToUpper()
            Else
                mView = newValue
            End If
        End Set
    End Property

    Public Property ViewIndex() As Integer
        Get
            Return mViewIndex
        End Get
        Set(ByVal newValue As Integer)
            ' Changing the index later does not update mView; View must be assigned again for the
            ' NA rule to take effect.
            mViewIndex = newValue
        End Set
    End Property

    Public Property XLocation() As Double
        Get
            Return mXLocation
        End Get
        Set(ByVal newValue As Double)
            mXLocation = newValue
        End Set
    End Property

    Public Property YLocation() As Double
        Get
            Return mYLocation
        End Get
        Set(ByVal newValue As Double)
            mYLocation = newValue
        End Set
    End Property

    Public Property ZLocation() As Double
        Get
            Return mZLocation
        End Get
        Set(ByVal newValue As Double)
            mZLocation = newValue
        End Set
    End Property

    Public Property YRange() As Double
        Get
            Return mYRange
        End Get
        Set(ByVal newvalue As Double)
            mYRange = newvalue
        End Set
    End Property

    Public Property DimensionTextHeight() As Double
        Get
            Return mDimensionTextHeight
        End Get
        Set(ByVal newValue As Double)
            mDimensionTextHeight = newValue
        End Set
    End Property

    Public Property DimensionTextWidth() As Double
        Get
            Return mDimensionTextWidth
        End Get
        Set(ByVal newValue As Double)
            mDimensionTextWidth = newValue
        End Set
    End Property

    Public Property IsMultilineText() As Boolean Implements iExtAttribute.IsMultilineText
        Get
            Return mIsMultilineText
        End Get
        Set(ByVal newValue As Boolean)
            mIsMultilineText = newValue
        End Set
    End Property

    Public Property BalloonXLocation() As Double
        Get
            Return mBalloonXLocation
        End Get
        Set(ByVal newValue As Double)
            mBalloonXLocation = newValue
        End Set
    End Property

    Public Property BalloonYLocation() As Double
        Get
            Return mBalloonYLocation
        End Get
        Set(ByVal newValue As Double)
            mBalloonYLocation = newValue
        End Set
    End Property

    Public Property Zone() As String
        Get
            Return mZone
        End Get
        Set(ByVal newValue As String)
            mZone = newValue
        End Set
    End Property

    Public Property InHoleTable() As Boolean
        Get
            Return mInHoleTable
        End Get
        Set(ByVal newValue As Boolean)
            mInHoleTable = newValue
        End Set
    End Property

    ' RevUp - If single grouped characteristic, decide whether to keep BalloonNumber Locked or not
    Public Property CharacteristicAmountInGroupBeforeUngrouping() As UInt32
        Get
            Return mCharacteristicAmountInGroup
        End Get
        Set(ByVal newValue As UInt32)
            ' Values above 1 set IsMarkedForUngrouping to True, for example 2 or 3 after UnGroup,
            ' while 0 or 1 set it to False.
            mCharacteristicAmountInGroup = newValue
            If newValue > Minimum_Chracacteristic_Amount_In_Group Then
                IsMarkedForUngrouping = True
            Else
                IsMarkedForUngrouping = False
            End If
        End Set
    End Property

    Public Overrides Property State() As Inspection.ExtCADObjectState
        Get
            Return mState
        End Get
        Set(ByVal value As Inspection.ExtCADObjectState)
            ' mState is stored before the parent checks below, so ChildrenAllUnSelected already
            ' sees this child as NotSelected.
            mState = value

            If mState = ExtCADObjectState.Selected Then

                ' Selecting any child selects its parent at once, regardless of the parent's
                ' current state.
                mSelected = True
                'Tell the parent object to become selected
                If Parent IsNot Nothing Then
                    'Sets the hierarchy up if the description is entered first.
                    Parent.State = ExtCADObjectState.Selected
                End If

            ElseIf mState = ExtCADObjectState.NotSelected Then

                mSelected = False

                'Tell the parent object to become unselected only if
                '1) parent is currently selected
                '2) all children are unselected
                If Parent IsNot Nothing Then
                    ' The parent is deselected only when every child, including this one, is
                    ' NotSelected; one selected sibling keeps the parent selected.
                    If ChildrenAllUnSelected(Parent.Children) Then
                        Parent.State = ExtCADObjectState.NotSelected
                    End If
                End If

            ElseIf mState = ExtCADObjectState.NewlyDetected Then
                ' A newly detected characteristic is marked unselected without telling the parent;
                ' any other state changes only mState.
                mSelected = False
            End If

        End Set
    End Property

    Public Property Exploded() As Boolean
        Get
            Return mExploded
        End Get
        Set(ByVal newValue As Boolean)
            mExploded = newValue
        End Set
    End Property
#End Region

#Region " Helper Functions "

    ''' <summary>
    ''' Returns True for a Nothing or empty list, and stops at the first child whose state is
    ''' anything other than NotSelected; each element must be an ExtCADObject or the For Each
    ''' conversion throws.
    ''' </summary>
    Private Function ChildrenAllUnSelected(ByRef children As System.Collections.ArrayList) As Boolean
        Dim isUnSelected As Boolean = True
        If children IsNot Nothing AndAlso children.Count > 0 Then
            For Each obj As ExtCADObject In children
                If obj.State <> ExtCADObjectState.NotSelected Then
                    isUnSelected = False
                    Exit For
                End If
            Next
        End If

        Return isUnSelected
    End Function

    ''' <summary>
    ''' objectToCopy must not be Nothing. The clone is shallow, so it starts with the same field
    ''' values, the same parent reference and the original's PropertyChanged subscribers, because
    ''' the event's backing field is copied too.
    ''' </summary>
    Public Shared Function Copy(ByRef objectToCopy As ExtDrariViaCharacteristic, ByVal linkToParent As Boolean, Optional ByVal insert As Boolean = False) As ExtDrariViaCharacteristic
        'Similar to ExtCADAttribute
        Dim newAttribute As ExtDrariViaCharacteristic = objectToCopy.MemberwiseClone
        If linkToParent Then
            'need to add the child to the parent first so
            'the balloon parent is set (important when sorting by
            'runnig count when runningcount calls balloon from newAttribute
            Dim parentNote As ExtCADAnnotation
            parentNote = TryCast(newAttribute.Parent, ExtCADAnnotation)
            If parentNote IsNot Nothing Then
                If insert Then
                    ' Adds the clone to the parent before it is returned, so any code that reaches
                    ' the parent through the clone already finds it among the children; insert
                    ' places it at the original's SubGroup.
                    parentNote.InsertChild(newAttribute, objectToCopy.SubGroup)
                Else
                    parentNote.AddChild(newAttribute)
                End If
            End If
        Else
            ' An unlinked clone drops its parent; a linked clone whose parent is not an
            ' ExtCADAnnotation keeps the parent reference but is not added to its children.
            newAttribute.Parent = Nothing
        End If

        Return newAttribute
    End Function

    ''' <summary>
    ''' Carries data from the old characteristic to the one that replaces it; nothing happens if
    ''' either is Nothing. With clearOldCharacteristicInfo True, the new characteristic keeps its
    ''' own sampling data, classification, lock flag, balloon number, occurrences and user-defined
    ''' limits.
    ''' </summary>
    Public Shared Sub Preserve(ByRef originalCharacteristic As ExtDrariViaCharacteristic, ByRef updatedCharacteristic As ExtDrariViaCharacteristic, ByVal clearOldCharacteristicInfo As Boolean)
        If originalCharacteristic IsNot Nothing AndAlso updatedCharacteristic IsNot Nothing Then
            'Remains the same (Manually specified if clearOldCharacteristicInfo is set as false)
            If Not clearOldCharacteristicInfo Then
                updatedCharacteristic.LotSize = originalCharacteristic.LotSize
                updatedCharacteristic.Accept = originalCharacteristic.Accept
                updatedCharacteristic.AQL = originalCharacteristic.AQL
                updatedCharacteristic.Reject = originalCharacteristic.Reject
                updatedCharacteristic.SampleSize = originalCharacteristic.SampleSize
                updatedCharacteristic.Classification = originalCharacteristic.Classification
                'RevUp - Preserve IsLockedBalloonNumber value
                updatedCharacteristic.IsBalloonNumberLocked = originalCharacteristic.IsBalloonNumberLocked
                ' The old balloon number wins only when it was locked; an unlocked characteristic
                ' keeps the newly generated one.
                If originalCharacteristic.IsBalloonNumberLocked Then
                    updatedCharacteristic.BalloonNumber = originalCharacteristic.BalloonNumber
                End If
                ' Copies occurrences only when they were edited, for example original 1 and
                ' current 3 copies 3; when both are 1 the updated characteristic keeps its own
                ' count.
                If Not originalCharacteristic.AttributeOccurrences.Equals(originalCharacteristic.OriginalAttributeOccurrences) Then
                    updatedCharacteristic.AttributeOccurrences = originalCharacteristic.AttributeOccurrences
                End If
            End If

            ' Identity, grouping and user data from here on are always copied, whatever
            ' clearOldCharacteristicInfo says.
            updatedCharacteristic.CreationId = originalCharacteristic.CreationId
            updatedCharacteristic.BalloonGUID = originalCharacteristic.BalloonGUID
            updatedCharacteristic.AttributeNumber = originalCharacteristic.AttributeNumber
            updatedCharacteristic.BackupAttributeNumber = originalCharacteristic.BackupAttributeNumber
            updatedCharacteristic.Comment = originalCharacteristic.Comment
            updatedCharacteristic.InspectionMethod = originalCharacteristic.InspectionMethod
            updatedCharacteristic.Key = originalCharacteristic.Key
            updatedCharacteristic.Process = originalCharacteristic.Process
            updatedCharacteristic.Selected = originalCharacteristic.Selected
            updatedCharacteristic.SubGroup = originalCharacteristic.SubGroup
            ' Runs after Selected is copied, and the State setter rewrites the Selected flag for
            ' the Selected, NotSelected and NewlyDetected states, so the copied state decides the
            ' final selection in those cases and may also change the parent's state.
            updatedCharacteristic.State = originalCharacteristic.State
            updatedCharacteristic.IsMarkForBallooning = originalCharacteristic.IsMarkForBallooning
            'Interface Nordatro CR 27 properties
            updatedCharacteristic.SubGroupIndex = originalCharacteristic.SubGroupIndex
            'RevUp Plus
            updatedCharacteristic.GroupGUID = originalCharacteristic.GroupGUID
            updatedCharacteristic.HasSharedBalloon = originalCharacteristic.HasSharedBalloon
            updatedCharacteristic.Exploded = originalCharacteristic.Exploded
            updatedCharacteristic.InHoleTable = originalCharacteristic.InHoleTable

            ' User-defined limits and tolerances are kept only for user-defined originals when old
            ' info is kept; the tolerance strings pass through AddPlusSign again on the way in.
            If originalCharacteristic.IsUserDefined AndAlso Not clearOldCharacteristicInfo Then
                updatedCharacteristic.IsUserDefined = originalCharacteristic.IsUserDefined
                updatedCharacteristic.DimLowerLimitStr = originalCharacteristic.DimLowerLimitStr
                updatedCharacteristic.DimUpperLimitStr = originalCharacteristic.DimUpperLimitStr
                updatedCharacteristic.PlusTolValueStr = originalCharacteristic.PlusTolValueStr
                updatedCharacteristic.MinusTolValueStr = originalCharacteristic.MinusTolValueStr
            End If

        End If
    End Sub

    ''' <summary>
    ''' Falls back to field matching when the base comparison fails: the same non-empty GUID,
    ''' SubGroup and SubGroupIndex make two characteristics equal.
    ''' </summary>
    Public Overrides Function Equals(ByVal obj As Object) As Boolean
        Dim isEqual As Boolean = MyBase.Equals(obj)

        If Not isEqual AndAlso TypeOf obj Is ExtDrariViaCharacteristic Then
            Dim otherCharacteristic As ExtDrariViaCharacteristic = CType(obj, ExtDrariViaCharacteristic)

            If Not String.IsNullOrEmpty(otherCharacteristic.GUID) AndAlso Not String.IsNullOrEmpty(GUID) _
            AndAlso otherCharacteristic.GUID.Equals(GUID) AndAlso otherCharacteristic.SubGroup = SubGroup AndAlso otherCharacteristic.SubGroupIndex = SubGroupIndex Then
                ' When both are in a hole table they must also share a parent GUID, unless either
                ' parent is Nothing, in which case they count as equal; when only one or neither
                ' is in a hole table the earlier match is enough.
                If InHoleTable And otherCharacteristic.InHoleTable Then
                    If otherCharacteristic.Parent Is Nothing Or Parent Is Nothing Then
                        isEqual = True
                    ElseIf otherCharacteristic.Parent.GUID.Equals(Parent.GUID) Then
                        isEqual = True
                    End If
                Else
                    isEqual = True
                End If
            End If

        End If
        Return isEqual
    End Function

    ''' <summary>
    ''' Reports whether newObj's value is missing among this characteristic's siblings; the angular
    ''' branch ignores a trailing slash, and the other branch needs an exact, case-sensitive match.
    ''' </summary>
    Public Function IsUpdated(ByRef newObj As ExtDrariViaCharacteristic) As Boolean
        Dim updated As Boolean = False
        If newObj.SubType = ExtAttributeSubType_e.Angular Then
            If Me.Parent IsNot Nothing AndAlso Me.Parent.Children IsNot Nothing AndAlso Me.Parent.Children.Count > 0 Then
                ' Every child must be an ExtDrariViaCharacteristic, or the For Each conversion
                ' throws. The result is True only when no sibling's value matches, for example
                ' "30°/" against "30°". Any match stops the loop with False. With no parent or no
                ' children the result stays False.
                For Each characteristic As ExtDrariViaCharacteristic In Me.Parent.Children
                    If newObj.ValueString.TrimEnd("/"c).Equals(characteristic.ValueString.TrimEnd("/"c)) Then
                        updated = False
                        Exit For
                    Else
                        updated = True
                    End If
                Next
            End If
        Else
            'Fix for bug occured when trying to update ordinate charateristis 
            If Me.Parent IsNot Nothing AndAlso Me.Parent.Children IsNot Nothing AndAlso Me.Parent.Children.Count > 0 Then
                ' With no parent or no children the result stays False; otherwise it is True only
                ' when no sibling's ValueString equals newObj's, for example "30°/" against "30°"
                ' counts as different here, unlike the angular branch.
                For Each characteristic As ExtDrariViaCharacteristic In Me.Parent.Children
                    If characteristic.ValueString.Equals(newObj.ValueString) Then
                        updated = False
                        Exit For
                    Else
                        updated = True
                    End If
                Next
            End If
        End If
        Return updated
    End Function
    ''' <summary>
    ''' Fills only the "#" and ValueString columns; for any other column CellData is left as the
    ''' tree supplied it.
    ''' </summary>
    Public Overrides Sub VirtualTreeGetCellValue(ByVal info As DevExpress.XtraTreeList.VirtualTreeGetCellValueInfo)
        Select Case info.Column.Name
            Case CharNo_Field
                info.CellData = AttributeNumber
            Case ValueString_Field
                info.CellData = ValueString
        End Select
    End Sub
    ''' <summary>
    ''' Writes go through the property setters, so a ValueString edit is localized for non-Note
    ''' types just like any other assignment.
    ''' </summary>
    Public Overrides Sub VirtualTreeSetCellValue(ByVal info As DevExpress.XtraTreeList.VirtualTreeSetCellValueInfo)
        Select Case info.Column.Name
            Case CharNo_Field
                AttributeNumber = info.NewCellData
            Case ValueString_Field
                ValueString = info.NewCellData
        End Select
    End Sub

    ' Resetting the characteristic amount in Group
    Public Sub ResetCharacteristicAmountInGroup()
        ' Goes through the property so IsMarkedForUngrouping is cleared along with the count.
        Me.CharacteristicAmountInGroupBeforeUngrouping = Minimum_Chracacteristic_Amount_In_Group
    End Sub


#End Region

End Class
End Namespace
