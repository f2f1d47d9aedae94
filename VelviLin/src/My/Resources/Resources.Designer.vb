Namespace My.Resources

    ''' <summary>
    ''' The library's pictures: the check boxes drawn in reports and grids, and the two
    ''' severity-of-consequences charts that the risk scales show.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("VelviLin.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property bmpCheckBox() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bmpCheckBox"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bmpCheckedCheckBox() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bmpCheckedCheckBox"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property severity_of_consequences_chart_4() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("severity_of_consequences_chart_4"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property severity_of_consequences_chart_5x5() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("severity_of_consequences_chart_5x5"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
