' The program's resources (My.Resources): the pictures its forms and the client list layout
' taken from 001 name. The art did not come
' with the code; Resources.resx holds blank placeholders.
Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager
        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("ObtaNex.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Private Function Picture(name As String) As System.Drawing.Bitmap
            Return CType(ResourceManager.GetObject(name, resourceCulture), System.Drawing.Bitmap)
        End Function

        Friend ReadOnly Property Help1() As System.Drawing.Bitmap
            Get
                Return Picture("Help1")
            End Get
        End Property

        Friend ReadOnly Property Salary() As System.Drawing.Bitmap
            Get
                Return Picture("Salary")
            End Get
        End Property

        Friend ReadOnly Property error_icon() As System.Drawing.Bitmap
            Get
                Return Picture("error_icon")
            End Get
        End Property

        Friend ReadOnly Property images() As System.Drawing.Bitmap
            Get
                Return Picture("images")
            End Get
        End Property

        Friend ReadOnly Property images___Copy() As System.Drawing.Bitmap
            Get
                Return Picture("images___Copy")
            End Get
        End Property

        Friend ReadOnly Property About() As System.Drawing.Bitmap
            Get
                Return Picture("About")
            End Get
        End Property

        Friend ReadOnly Property About1() As System.Drawing.Bitmap
            Get
                Return Picture("About1")
            End Get
        End Property

        Friend ReadOnly Property Auto_Backup_Default() As System.Drawing.Bitmap
            Get
                Return Picture("Auto_Backup_Default")
            End Get
        End Property

        Friend ReadOnly Property BG21() As System.Drawing.Bitmap
            Get
                Return Picture("BG21")
            End Get
        End Property

        Friend ReadOnly Property BackGround121() As System.Drawing.Bitmap
            Get
                Return Picture("BackGround121")
            End Get
        End Property

        Friend ReadOnly Property Delete() As System.Drawing.Bitmap
            Get
                Return Picture("Delete")
            End Get
        End Property

        Friend ReadOnly Property Delete_Assessee1() As System.Drawing.Bitmap
            Get
                Return Picture("Delete_Assessee1")
            End Get
        End Property

        Friend ReadOnly Property Help2() As System.Drawing.Bitmap
            Get
                Return Picture("Help2")
            End Get
        End Property

        Friend ReadOnly Property Online_Uodate() As System.Drawing.Bitmap
            Get
                Return Picture("Online_Uodate")
            End Get
        End Property

        Friend ReadOnly Property Online_Update_Default() As System.Drawing.Bitmap
            Get
                Return Picture("Online_Update_Default")
            End Get
        End Property

        Friend ReadOnly Property SalaryMouseOver1() As System.Drawing.Bitmap
            Get
                Return Picture("SalaryMouseOver1")
            End Get
        End Property

        Friend ReadOnly Property Search4() As System.Drawing.Bitmap
            Get
                Return Picture("Search4")
            End Get
        End Property

        Friend ReadOnly Property TPCalc() As System.Drawing.Bitmap
            Get
                Return Picture("TPCalc")
            End Get
        End Property

        Friend ReadOnly Property TPCalc_Default() As System.Drawing.Bitmap
            Get
                Return Picture("TPCalc_Default")
            End Get
        End Property

        Friend ReadOnly Property TaxPro_Autobackup() As System.Drawing.Bitmap
            Get
                Return Picture("TaxPro_Autobackup")
            End Get
        End Property

        Friend ReadOnly Property WinCalc() As System.Drawing.Bitmap
            Get
                Return Picture("WinCalc")
            End Get
        End Property

        Friend ReadOnly Property WinCalc_Default() As System.Drawing.Bitmap
            Get
                Return Picture("WinCalc_Default")
            End Get
        End Property

        Friend ReadOnly Property arrow_4_16() As System.Drawing.Bitmap
            Get
                Return Picture("arrow_4_16")
            End Get
        End Property

        Friend ReadOnly Property button_plus_violet1() As System.Drawing.Bitmap
            Get
                Return Picture("button_plus_violet1")
            End Get
        End Property

    End Module

End Namespace
