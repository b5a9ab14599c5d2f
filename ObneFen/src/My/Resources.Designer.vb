Option Strict On
Option Explicit On

Namespace My.Resources

    ''' <summary>
    ''' The chart symbols of drawConstObject, read from My/Resources.resx. The images are plain
    ''' one-colour placeholders (never black, which the constructor keys as transparent).
    ''' </summary>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("ObneFen.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property diffuseNeb() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("diffuseNeb"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property doubleGT3() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("doubleGT3"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property doubleLT3() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("doubleLT3"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property galaxy() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("galaxy"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property globularCluster() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("globularCluster"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property lx200Star() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("lx200Star"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ngcObject() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ngcObject"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property openCluster() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("openCluster"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property planet() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("planet"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property planetaryNeb() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("planetaryNeb"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property starMag0() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("starMag0"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property starMag1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("starMag1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property starMag2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("starMag2"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property starMag3() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("starMag3"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property starMag4() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("starMag4"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property starMag5() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("starMag5"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property starMag6() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("starMag6"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property starMag7() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("starMag7"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property variableGT3() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("variableGT3"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property variableLT3() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("variableLT3"), System.Drawing.Bitmap)
            End Get
        End Property

    End Module

End Namespace
