Namespace My.Resources
    ' Typed access to the images of My Project\Resources.resx (blank placeholders in Resources\).
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("FENRIFEN_Plus_Server.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Loudspreker() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Loudspreker"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Trashcan() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Trashcan"), Global.System.Drawing.Bitmap)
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
    End Module
End Namespace
