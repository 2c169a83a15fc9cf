Option Strict On
Option Explicit On


Namespace My
    
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "12.0.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)
        
#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
    Private Shared addedHandler As Boolean

    Private Shared addedHandlerLockObject As New Object

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
        If My.Application.SaveMySettingsOnExit Then
            My.Settings.Save()
        End If
    End Sub
#End If
#End Region
        
        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                
#If _MyType = "WindowsForms" Then
               If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
#End If
                Return defaultInstance
            End Get
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("DefaultVehicleData.xml")>  _
        Public Property VehicleDataFile() As String
            Get
                Return CType(Me("VehicleDataFile"),String)
            End Get
            Set
                Me("VehicleDataFile") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Speed() As Integer
            Get
                Return CType(Me("Speed"),Integer)
            End Get
            Set
                Me("Speed") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property ComboSpeedSelectedIndex() As Integer
            Get
                Return CType(Me("ComboSpeedSelectedIndex"),Integer)
            End Get
            Set
                Me("ComboSpeedSelectedIndex") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property ComboPathUnitsSelectedIndex() As Integer
            Get
                Return CType(Me("ComboPathUnitsSelectedIndex"),Integer)
            End Get
            Set
                Me("ComboPathUnitsSelectedIndex") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property ComboVehicleUnitsSelectedIndex() As Integer
            Get
                Return CType(Me("ComboVehicleUnitsSelectedIndex"),Integer)
            End Get
            Set
                Me("ComboVehicleUnitsSelectedIndex") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property VehicleBodyOutlineColor() As Integer
            Get
                Return CType(Me("VehicleBodyOutlineColor"),Integer)
            End Get
            Set
                Me("VehicleBodyOutlineColor") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property WheelOutlineColor() As Integer
            Get
                Return CType(Me("WheelOutlineColor"),Integer)
            End Get
            Set
                Me("WheelOutlineColor") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("4")>  _
        Public Property TyreTreadColor() As Integer
            Get
                Return CType(Me("TyreTreadColor"),Integer)
            End Get
            Set
                Me("TyreTreadColor") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("5")>  _
        Public Property VehicleSweepRightFrontColor() As String
            Get
                Return CType(Me("VehicleSweepRightFrontColor"),String)
            End Get
            Set
                Me("VehicleSweepRightFrontColor") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("5")>  _
        Public Property VehicleSweepLeftFrontColor() As String
            Get
                Return CType(Me("VehicleSweepLeftFrontColor"),String)
            End Get
            Set
                Me("VehicleSweepLeftFrontColor") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("5")>  _
        Public Property VehicleSweepRightBackColor() As String
            Get
                Return CType(Me("VehicleSweepRightBackColor"),String)
            End Get
            Set
                Me("VehicleSweepRightBackColor") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("5")>  _
        Public Property VehicleSweepLeftBackColor() As String
            Get
                Return CType(Me("VehicleSweepLeftBackColor"),String)
            End Get
            Set
                Me("VehicleSweepLeftBackColor") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public Property VehicleSweptEnvelopeColor() As String
            Get
                Return CType(Me("VehicleSweptEnvelopeColor"),String)
            End Get
            Set
                Me("VehicleSweptEnvelopeColor") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("3")>  _
        Public Property WheelSweepRightFrontColor() As String
            Get
                Return CType(Me("WheelSweepRightFrontColor"),String)
            End Get
            Set
                Me("WheelSweepRightFrontColor") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("3")>  _
        Public Property WheelSweepLeftFrontColor() As String
            Get
                Return CType(Me("WheelSweepLeftFrontColor"),String)
            End Get
            Set
                Me("WheelSweepLeftFrontColor") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("3")>  _
        Public Property WheelSweepRightBackColor() As String
            Get
                Return CType(Me("WheelSweepRightBackColor"),String)
            End Get
            Set
                Me("WheelSweepRightBackColor") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("3")>  _
        Public Property WheelSweepLeftBackColor() As String
            Get
                Return CType(Me("WheelSweepLeftBackColor"),String)
            End Get
            Set
                Me("WheelSweepLeftBackColor") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("MSTurn_Vehicle")>  _
        Public Property VehicleBodyOutlineLevel() As String
            Get
                Return CType(Me("VehicleBodyOutlineLevel"),String)
            End Get
            Set
                Me("VehicleBodyOutlineLevel") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("MSTurn_Vehicle")>  _
        Public Property WheelOutlineLevel() As String
            Get
                Return CType(Me("WheelOutlineLevel"),String)
            End Get
            Set
                Me("WheelOutlineLevel") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("MSTurn_Vehicle")>  _
        Public Property TyreTreadLevel() As String
            Get
                Return CType(Me("TyreTreadLevel"),String)
            End Get
            Set
                Me("TyreTreadLevel") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("MSTurn_RightSweep")>  _
        Public Property VehicleSweepRightFrontLevel() As String
            Get
                Return CType(Me("VehicleSweepRightFrontLevel"),String)
            End Get
            Set
                Me("VehicleSweepRightFrontLevel") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("MSTurn_LeftSweep")>  _
        Public Property VehicleSweepLeftFrontLevel() As String
            Get
                Return CType(Me("VehicleSweepLeftFrontLevel"),String)
            End Get
            Set
                Me("VehicleSweepLeftFrontLevel") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("MSTurn_RightSweep")>  _
        Public Property VehicleSweepRightBackLevel() As String
            Get
                Return CType(Me("VehicleSweepRightBackLevel"),String)
            End Get
            Set
                Me("VehicleSweepRightBackLevel") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("MSTurn_LeftSweep")>  _
        Public Property VehicleSweepLeftBackLevel() As String
            Get
                Return CType(Me("VehicleSweepLeftBackLevel"),String)
            End Get
            Set
                Me("VehicleSweepLeftBackLevel") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("MSTurn_RightSweep")>  _
        Public Property WheelSweepRightFrontLevel() As String
            Get
                Return CType(Me("WheelSweepRightFrontLevel"),String)
            End Get
            Set
                Me("WheelSweepRightFrontLevel") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("MSTurn_LeftSweep")>  _
        Public Property WheelSweepLeftFrontLevel() As String
            Get
                Return CType(Me("WheelSweepLeftFrontLevel"),String)
            End Get
            Set
                Me("WheelSweepLeftFrontLevel") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("MSTurn_RightSweep")>  _
        Public Property WheelSweepRightBackLevel() As String
            Get
                Return CType(Me("WheelSweepRightBackLevel"),String)
            End Get
            Set
                Me("WheelSweepRightBackLevel") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("MSTurn_LeftSweep")>  _
        Public Property WheelSweepLeftBackLevel() As String
            Get
                Return CType(Me("WheelSweepLeftBackLevel"),String)
            End Get
            Set
                Me("WheelSweepLeftBackLevel") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("MSTurn_Envelope")>  _
        Public Property EnvelopeLevel() As String
            Get
                Return CType(Me("EnvelopeLevel"),String)
            End Get
            Set
                Me("EnvelopeLevel") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("ByLevel")>  _
        Public Property VehicleBodyOutlineLineType() As String
            Get
                Return CType(Me("VehicleBodyOutlineLineType"),String)
            End Get
            Set
                Me("VehicleBodyOutlineLineType") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("ByLevel")>  _
        Public Property WheelOutlineLineType() As String
            Get
                Return CType(Me("WheelOutlineLineType"),String)
            End Get
            Set
                Me("WheelOutlineLineType") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("ByLevel")>  _
        Public Property TyreTreadLineType() As String
            Get
                Return CType(Me("TyreTreadLineType"),String)
            End Get
            Set
                Me("TyreTreadLineType") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("ByLevel")>  _
        Public Property VehicleSweepRightFrontLineType() As String
            Get
                Return CType(Me("VehicleSweepRightFrontLineType"),String)
            End Get
            Set
                Me("VehicleSweepRightFrontLineType") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("ByLevel")>  _
        Public Property VehicleSweepLeftFrontLineType() As String
            Get
                Return CType(Me("VehicleSweepLeftFrontLineType"),String)
            End Get
            Set
                Me("VehicleSweepLeftFrontLineType") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("ByLevel")>  _
        Public Property VehicleSweepRightBackLineType() As String
            Get
                Return CType(Me("VehicleSweepRightBackLineType"),String)
            End Get
            Set
                Me("VehicleSweepRightBackLineType") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("ByLevel")>  _
        Public Property VehicleSweepLeftBackLineType() As String
            Get
                Return CType(Me("VehicleSweepLeftBackLineType"),String)
            End Get
            Set
                Me("VehicleSweepLeftBackLineType") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("ByLevel")>  _
        Public Property WheelSweepRightFrontLineType() As String
            Get
                Return CType(Me("WheelSweepRightFrontLineType"),String)
            End Get
            Set
                Me("WheelSweepRightFrontLineType") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("ByLevel")>  _
        Public Property WheelSweepLeftFrontLineType() As String
            Get
                Return CType(Me("WheelSweepLeftFrontLineType"),String)
            End Get
            Set
                Me("WheelSweepLeftFrontLineType") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("ByLevel")>  _
        Public Property WheelSweepRightBackLineType() As String
            Get
                Return CType(Me("WheelSweepRightBackLineType"),String)
            End Get
            Set
                Me("WheelSweepRightBackLineType") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("ByLevel")>  _
        Public Property WheelSweepLeftBackLineType() As String
            Get
                Return CType(Me("WheelSweepLeftBackLineType"),String)
            End Get
            Set
                Me("WheelSweepLeftBackLineType") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("ByLevel")>  _
        Public Property EnvelopeLineType() As String
            Get
                Return CType(Me("EnvelopeLineType"),String)
            End Get
            Set
                Me("EnvelopeLineType") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("ByLevel")>  _
        Public Property VehicleBodyOutlineLineWeight() As String
            Get
                Return CType(Me("VehicleBodyOutlineLineWeight"),String)
            End Get
            Set
                Me("VehicleBodyOutlineLineWeight") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("ByLevel")>  _
        Public Property WheelOutlineLineWeight() As String
            Get
                Return CType(Me("WheelOutlineLineWeight"),String)
            End Get
            Set
                Me("WheelOutlineLineWeight") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("ByLevel")>  _
        Public Property TyreTreadLineWeight() As String
            Get
                Return CType(Me("TyreTreadLineWeight"),String)
            End Get
            Set
                Me("TyreTreadLineWeight") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("ByLevel")>  _
        Public Property VehicleSweepRightFrontLineWeight() As String
            Get
                Return CType(Me("VehicleSweepRightFrontLineWeight"),String)
            End Get
            Set
                Me("VehicleSweepRightFrontLineWeight") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("ByLevel")>  _
        Public Property VehicleSweepLeftFrontLineWeight() As String
            Get
                Return CType(Me("VehicleSweepLeftFrontLineWeight"),String)
            End Get
            Set
                Me("VehicleSweepLeftFrontLineWeight") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("ByLevel")>  _
        Public Property VehicleSweepRightBackLineWeight() As String
            Get
                Return CType(Me("VehicleSweepRightBackLineWeight"),String)
            End Get
            Set
                Me("VehicleSweepRightBackLineWeight") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("ByLevel")>  _
        Public Property VehicleSweepLeftBackLineWeight() As String
            Get
                Return CType(Me("VehicleSweepLeftBackLineWeight"),String)
            End Get
            Set
                Me("VehicleSweepLeftBackLineWeight") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("ByLevel")>  _
        Public Property WheelSweepRightFrontLineWeight() As String
            Get
                Return CType(Me("WheelSweepRightFrontLineWeight"),String)
            End Get
            Set
                Me("WheelSweepRightFrontLineWeight") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("ByLevel")>  _
        Public Property WheelSweepLeftFrontLineWeight() As String
            Get
                Return CType(Me("WheelSweepLeftFrontLineWeight"),String)
            End Get
            Set
                Me("WheelSweepLeftFrontLineWeight") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("ByLevel")>  _
        Public Property WheelSweepRightBackLineWeight() As String
            Get
                Return CType(Me("WheelSweepRightBackLineWeight"),String)
            End Get
            Set
                Me("WheelSweepRightBackLineWeight") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("ByLevel")>  _
        Public Property WheelSweepLeftBackLineWeight() As String
            Get
                Return CType(Me("WheelSweepLeftBackLineWeight"),String)
            End Get
            Set
                Me("WheelSweepLeftBackLineWeight") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("ByLevel")>  _
        Public Property EnvelopeLineWeight() As String
            Get
                Return CType(Me("EnvelopeLineWeight"),String)
            End Get
            Set
                Me("EnvelopeLineWeight") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("5")>  _
        Public Property maxVehiclePlotSpacing() As Integer
            Get
                Return CType(Me("maxVehiclePlotSpacing"),Integer)
            End Get
            Set
                Me("maxVehiclePlotSpacing") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property PlotEnvelope() As Boolean
            Get
                Return CType(Me("PlotEnvelope"),Boolean)
            End Get
            Set
                Me("PlotEnvelope") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property PlotSweep() As Boolean
            Get
                Return CType(Me("PlotSweep"),Boolean)
            End Get
            Set
                Me("PlotSweep") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property PlotOnlyFirstandLast() As Boolean
            Get
                Return CType(Me("PlotOnlyFirstandLast"),Boolean)
            End Get
            Set
                Me("PlotOnlyFirstandLast") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property PlotVehicle() As Boolean
            Get
                Return CType(Me("PlotVehicle"),Boolean)
            End Get
            Set
                Me("PlotVehicle") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property VehicleAsShape() As Boolean
            Get
                Return CType(Me("VehicleAsShape"),Boolean)
            End Get
            Set
                Me("VehicleAsShape") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property EnvelopeAsShape() As Boolean
            Get
                Return CType(Me("EnvelopeAsShape"),Boolean)
            End Get
            Set
                Me("EnvelopeAsShape") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("50")>  _
        Public Property TransparencyVehicle() As String
            Get
                Return CType(Me("TransparencyVehicle"),String)
            End Get
            Set
                Me("TransparencyVehicle") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("50")>  _
        Public Property TransparencySweep() As String
            Get
                Return CType(Me("TransparencySweep"),String)
            End Get
            Set
                Me("TransparencySweep") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My
    
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Module MySettingsProperty
        
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.VehicleTurningSystem.My.MySettings
            Get
                Return Global.VehicleTurningSystem.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
