' Stores one tolerance band as four text values: lower and upper limits and the plus and minus
' tolerances. Every setter passes the incoming value to LocalizeValue before storing it. The
' public constructor assigns through those setters, so constructor arguments take the same route.
Imports System.Runtime.InteropServices

Namespace Inspection
''' <summary>
''' a class to store tolerance ranges used in the Measurement Tool calculation
''' </summary>
''' <remarks></remarks>
<ComVisibleAttribute(False)>
Public Class ExtToleranceRange
    Private mLowerLimit As String
    Private mUpperLimit As String
    Private mPlusTolerance As String
    Private mMinusTolerance As String

    Public Sub New(ByVal lower As String, ByVal upper As String,
                   ByVal plusTol As String, ByVal minusTol As String)

        Me.LowerLimit = lower
        Me.UpperLimit = upper
        Me.PlusTolerance = plusTol
        Me.MinusTolerance = minusTol
    End Sub

    ''' <summary>
    ''' Private, so outside code can only create a range by supplying all four values.
    ''' </summary>
    Private Sub New()

    End Sub

    Public Property LowerLimit() As String
        Get
            Return mLowerLimit
        End Get
        Set(ByVal Value As String)
            ' Values stay strings; nothing here parses them or checks that the lower limit is
            ' below the upper.
            LocalizeValue(Value)
            mLowerLimit = Value
        End Set
    End Property

    Public Property UpperLimit() As String
        Get
            Return mUpperLimit
        End Get
        Set(ByVal Value As String)
            LocalizeValue(Value)
            mUpperLimit = Value
        End Set
    End Property

    Public Property PlusTolerance() As String
        Get
            Return mPlusTolerance
        End Get
        Set(ByVal Value As String)
            LocalizeValue(Value)
            mPlusTolerance = Value
        End Set
    End Property

    Public Property MinusTolerance() As String
        Get
            Return mMinusTolerance
        End Get
        Set(ByVal Value As String)
            LocalizeValue(Value)
            mMinusTolerance = Value
        End Set
    End Property
End Class
End Namespace
