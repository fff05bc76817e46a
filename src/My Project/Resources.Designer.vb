Namespace My.Resources

    ''' <summary>The button images of the forms, from My Project\Resources.resx.</summary>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("ProCarePlanNeo.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Private Function GetBitmap(ByVal name As String) As System.Drawing.Bitmap
            Return CType(ResourceManager.GetObject(name), System.Drawing.Bitmap)
        End Function

        Friend ReadOnly Property Keys() As System.Drawing.Bitmap
            Get
                Return GetBitmap("Keys")
            End Get
        End Property

        Friend ReadOnly Property back() As System.Drawing.Bitmap
            Get
                Return GetBitmap("back")
            End Get
        End Property

        Friend ReadOnly Property mynet() As System.Drawing.Bitmap
            Get
                Return GetBitmap("mynet")
            End Get
        End Property

        Friend ReadOnly Property action() As System.Drawing.Bitmap
            Get
                Return GetBitmap("action")
            End Get
        End Property

        Friend ReadOnly Property SaveAllHS() As System.Drawing.Bitmap
            Get
                Return GetBitmap("SaveAllHS")
            End Get
        End Property

        Friend ReadOnly Property copy() As System.Drawing.Bitmap
            Get
                Return GetBitmap("copy")
            End Get
        End Property

        Friend ReadOnly Property pdf() As System.Drawing.Bitmap
            Get
                Return GetBitmap("pdf")
            End Get
        End Property

    End Module

End Namespace
