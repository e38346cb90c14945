Namespace My.Resources

    ''' <summary>
    ''' The strings of Resources.resx that the program shows.
    ''' </summary>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("VSP.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property String3() As String
            Get
                Return ResourceManager.GetString("String3")
            End Get
        End Property

        Friend ReadOnly Property String4() As String
            Get
                Return ResourceManager.GetString("String4")
            End Get
        End Property

        Friend ReadOnly Property String5() As String
            Get
                Return ResourceManager.GetString("String5")
            End Get
        End Property

        Friend ReadOnly Property String6() As String
            Get
                Return ResourceManager.GetString("String6")
            End Get
        End Property

        Friend ReadOnly Property String7() As String
            Get
                Return ResourceManager.GetString("String7")
            End Get
        End Property

        Friend ReadOnly Property String8() As String
            Get
                Return ResourceManager.GetString("String8")
            End Get
        End Property

        Friend ReadOnly Property String10() As String
            Get
                Return ResourceManager.GetString("String10")
            End Get
        End Property

        Friend ReadOnly Property String11() As String
            Get
                Return ResourceManager.GetString("String11")
            End Get
        End Property

        Friend ReadOnly Property String12() As String
            Get
                Return ResourceManager.GetString("String12")
            End Get
        End Property

        Friend ReadOnly Property String13() As String
            Get
                Return ResourceManager.GetString("String13")
            End Get
        End Property

        Friend ReadOnly Property String14() As String
            Get
                Return ResourceManager.GetString("String14")
            End Get
        End Property

        Friend ReadOnly Property String15() As String
            Get
                Return ResourceManager.GetString("String15")
            End Get
        End Property

        Friend ReadOnly Property String16() As String
            Get
                Return ResourceManager.GetString("String16")
            End Get
        End Property

        Friend ReadOnly Property String17() As String
            Get
                Return ResourceManager.GetString("String17")
            End Get
        End Property

        Friend ReadOnly Property String18() As String
            Get
                Return ResourceManager.GetString("String18")
            End Get
        End Property

        Friend ReadOnly Property String19() As String
            Get
                Return ResourceManager.GetString("String19")
            End Get
        End Property

        Friend ReadOnly Property String20() As String
            Get
                Return ResourceManager.GetString("String20")
            End Get
        End Property

        Friend ReadOnly Property String21() As String
            Get
                Return ResourceManager.GetString("String21")
            End Get
        End Property

        Friend ReadOnly Property String22() As String
            Get
                Return ResourceManager.GetString("String22")
            End Get
        End Property

        Friend ReadOnly Property String23() As String
            Get
                Return ResourceManager.GetString("String23")
            End Get
        End Property

        Friend ReadOnly Property String24() As String
            Get
                Return ResourceManager.GetString("String24")
            End Get
        End Property

        Friend ReadOnly Property String25() As String
            Get
                Return ResourceManager.GetString("String25")
            End Get
        End Property

        Friend ReadOnly Property String26() As String
            Get
                Return ResourceManager.GetString("String26")
            End Get
        End Property

        Friend ReadOnly Property String27() As String
            Get
                Return ResourceManager.GetString("String27")
            End Get
        End Property

        Friend ReadOnly Property String28() As String
            Get
                Return ResourceManager.GetString("String28")
            End Get
        End Property

        Friend ReadOnly Property String29() As String
            Get
                Return ResourceManager.GetString("String29")
            End Get
        End Property

        Friend ReadOnly Property String31() As String
            Get
                Return ResourceManager.GetString("String31")
            End Get
        End Property

        Friend ReadOnly Property String32() As String
            Get
                Return ResourceManager.GetString("String32")
            End Get
        End Property

        Friend ReadOnly Property String33() As String
            Get
                Return ResourceManager.GetString("String33")
            End Get
        End Property

    End Module

End Namespace
