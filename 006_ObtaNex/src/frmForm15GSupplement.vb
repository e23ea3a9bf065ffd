<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmForm15GSupplement
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The DesignerGenerated attribute marks this partial class as designer-managed. The designer
    ''' may rewrite these declarations, so hand edits here can be lost.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

#Region "Variable Declaration"

    ''' <summary>
    ''' Public, so code outside this form can read or set this flag. It starts as False.
    ''' </summary>
    Public blnValidateButtonClick As Boolean
    ''' <summary>
    ''' Dim at class level is Private, so only this form can change this flag or the others declared
    ''' with Dim.
    ''' </summary>
    Dim blnCheckXMLFileForValidation As Boolean

    ''' <summary>
    ''' Shared, so every open instance of this form uses one copy of these two fields. Two instances
    ''' open at once overwrite each other's validation result and error text.
    ''' </summary>
    Private Shared blnValid As Boolean
    Private Shared strErrDetails As String
    Dim blnFormChange As Boolean

    Dim filePath As String


#End Region

End Class
