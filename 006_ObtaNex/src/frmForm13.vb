' Declares the designer-generated part of a Windows form: four FarPoint Spread grids, a group box,
' two text boxes, two labels and a private Boolean flag, all as fields shared across the class.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Resources
Imports System.IO.Path
Imports System.ServiceModel.Description
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread
Imports Newtonsoft.Json
Imports RestSharp
Imports System
Imports System.ServiceModel.Channels
Imports System.Security.Cryptography

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmForm13
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these grids are declared WithEvents, methods of this class can handle their events
    ''' through Handles clauses.
    ''' </summary>
    Friend WithEvents sprIII As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprInterestOnSecurities As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprTCSScheduleI As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprScheduleII As FarPoint.Win.Spread.FpSpread
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Friend access lets other code in the same assembly read and set these text boxes directly.
    ''' </summary>
    Friend WithEvents txtTop As System.Windows.Forms.TextBox
    Friend WithEvents txtLeft As System.Windows.Forms.TextBox
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    ''' <summary>
    ''' This Private Boolean starts as False, and only code inside this class can change it.
    ''' </summary>
    Private blnMarginChange As Boolean

End Class
