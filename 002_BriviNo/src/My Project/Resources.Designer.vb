Namespace My.Resources
    ' Typed access to the images of My Project\Resources.resx (blank placeholders in Resources\).
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("BriviNo.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Afsluiten() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Afsluiten"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Info() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Info"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Loudspreker() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Loudspreker"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Loudsp() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Loudsp"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LoudspDisabled() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LoudspDisabled"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LSGroups() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LSGroups"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LSGroupsDisabled() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LSGroupsDisabled"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property DCFiconActive() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("DCFiconActive"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property DCFiconInActive() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("DCFiconInActive"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property TimeSyncOK() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("TimeSyncOK"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property TimeSyncBad() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("TimeSyncBad"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SystemBusyLedOn() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SystemBusyLedOn"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SystemBusyLedOff() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SystemBusyLedOff"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Indicator_Red() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Indicator_Red"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Indicator_Green() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Indicator_Green"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SHP8B1() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SHP8B1"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SHP8B1_on() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SHP8B1_on"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SHP8B1_Yellow() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SHP8B1_Yellow"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SHP8B1_red() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SHP8B1_red"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SHP8B1_red_on() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SHP8B1_red_on"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SHP8B2_on() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SHP8B2_on"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SHP8B2_Yellow() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SHP8B2_Yellow"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SHP8O1_on() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SHP8O1_on"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SHP8O1_Yellow() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SHP8O1_Yellow"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SHP8O1_Amber() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SHP8O1_Amber"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SHP8O1_Amber_on() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SHP8O1_Amber_on"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SHP8O2_on() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SHP8O2_on"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SHP8O2_Yellow() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SHP8O2_Yellow"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SHP8O2_Green() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SHP8O2_Green"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SHP8O2_Green_on() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SHP8O2_Green_on"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
