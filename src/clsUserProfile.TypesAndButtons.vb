' Adds several plain structures to clsUserProfile, grouping language-pack codes and description,
' four smart-UOM default flags, a screen orientation, and two print-module strings. It also adds
' three enums with properties that hold the chosen button size, icon size and text position. The
' properties store and return their fields unchanged, with no validation.
Option Strict On
Option Explicit On

Partial Public Class clsUserProfile

    Public Structure WMSLanguagePack
        Dim ShortCode As String
        Dim LongCode As String
        Dim Description As String
    End Structure

    Public Structure SmartUOMDefaults

        Dim Whole As Boolean
        Dim Loose As Boolean
        Dim Lowest As Boolean
        Dim PickUnit As Boolean

        ''' <summary>
        ''' Arguments map in order to Whole, Loose, Lowest and PickUnit; as with any structure, New
        ''' with no arguments leaves all four False.
        ''' </summary>
        Sub New(ByVal InWholeVal As Boolean, ByVal InLooseVal As Boolean, ByVal InLowestVal As Boolean, ByVal InPickUnitVal As Boolean)
            Whole = InWholeVal
            Loose = InLooseVal
            Lowest = InLowestVal
            PickUnit = InPickUnitVal
        End Sub

    End Structure

    Public Structure ScreenOrientationDefaults
        Dim Orientation As ScreenOrientationEnum
    End Structure

    Public Structure PrintModule

        Dim PrintDefaultType As String
        Dim PrintServerDefault As String
    End Structure

    Public Enum ScreenButtonSizeEnum As Integer
        Small
        Normal
    End Enum

    Public Enum ScreenButtonIconEnum As Integer
        None
        Small
        Medium
    End Enum

    Public Enum ScreenButtonTextEnum As Integer
        None
        Bottom
        Left
        Overlay
        Right
        Top
    End Enum

    ''' <summary>
    ''' Until a setter runs these hold 0, the first member of each enum: Small, None and None.
    ''' </summary>
    Private mScreenButtonSize As ScreenButtonSizeEnum
    Private mScreenButtonIcon As ScreenButtonIconEnum
    Private mScreenButtonText As ScreenButtonTextEnum

    Public Property ScreenButtonSize() As ScreenButtonSizeEnum
        Get
            Return mScreenButtonSize
        End Get
        Set(ByVal value As ScreenButtonSizeEnum)
            mScreenButtonSize = value
        End Set
    End Property

    Public Property ScreenButtonIcon() As ScreenButtonIconEnum
        Get
            Return mScreenButtonIcon
        End Get
        Set(ByVal value As ScreenButtonIconEnum)
            mScreenButtonIcon = value
        End Set
    End Property

    Public Property ScreenButtonText() As ScreenButtonTextEnum
        Get
            Return mScreenButtonText
        End Get
        Set(ByVal value As ScreenButtonTextEnum)
            mScreenButtonText = value
        End Set
    End Property

End Class
