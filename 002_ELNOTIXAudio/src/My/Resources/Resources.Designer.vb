Option Strict On
Option Explicit On


Namespace My.Resources
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '<summary>
        'Returns the cached ResourceManager instance used by this class.
        '</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("ELNOTIXAudio.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '<summary>
        'Overrides the current thread's CurrentUICulture property for all
        'resource lookups using this strongly typed resource class.
        '</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property
        
        Friend ReadOnly Property Kate_RC() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Kate_RC", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Kate_RHS() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Kate_RHS", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Kate_SABU() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Kate_SABU", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Kate_Sample_Speed2() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Kate_Sample_Speed2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Kate_SSC() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Kate_SSC", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Kate_T01() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Kate_T01", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Kate_T02() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Kate_T02", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Kate_T03() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Kate_T03", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Kate_T04() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Kate_T04", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Kate_T05() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Kate_T05", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Kate_T06() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Kate_T06", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Kate_T07() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Kate_T07", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Kate_T08() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Kate_T08", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Kate_T09() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Kate_T09", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Kate_T10() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Kate_T10", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Kate_T11() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Kate_T11", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Kate_T12() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Kate_T12", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Kate_T13() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Kate_T13", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Kate_T14() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Kate_T14", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Kate_T15() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Kate_T15", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Kate_T16() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Kate_T16", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Kate_T17() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Kate_T17", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Kate_T18() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Kate_T18", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Kate_T19() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Kate_T19", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Kate_T20() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Kate_T20", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Kate_T21() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Kate_T21", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Kate_T22() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Kate_T22", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Kate_T23() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Kate_T23", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Kate_T24() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Kate_T24", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Kate_T25() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Kate_T25", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Kate_T26() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Kate_T26", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Kate_T27() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Kate_T27", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Kate_T28() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Kate_T28", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Kate_T29() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Kate_T29", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Kate_T30() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Kate_T30", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Kate_WEOSA() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Kate_WEOSA", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Paul_RC() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Paul_RC", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Paul_RHS() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Paul_RHS", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Paul_SABU() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Paul_SABU", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Paul_Sample_Speed1() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Paul_Sample_Speed1", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Paul_SSC() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Paul_SSC", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Paul_T01() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Paul_T01", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Paul_T02() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Paul_T02", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Paul_T03() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Paul_T03", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Paul_T04() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Paul_T04", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Paul_T05() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Paul_T05", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Paul_T06() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Paul_T06", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Paul_T07() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Paul_T07", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Paul_T08() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Paul_T08", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Paul_T09() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Paul_T09", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Paul_T10() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Paul_T10", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Paul_T11() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Paul_T11", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Paul_T12() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Paul_T12", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Paul_T13() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Paul_T13", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Paul_T14() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Paul_T14", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Paul_T15() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Paul_T15", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Paul_T16() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Paul_T16", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Paul_T17() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Paul_T17", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Paul_T18() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Paul_T18", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Paul_T19() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Paul_T19", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Paul_T20() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Paul_T20", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Paul_T21() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Paul_T21", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Paul_T22() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Paul_T22", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Paul_T23() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Paul_T23", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Paul_T24() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Paul_T24", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Paul_T25() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Paul_T25", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Paul_T26() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Paul_T26", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Paul_T27() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Paul_T27", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Paul_T28() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Paul_T28", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Paul_T29() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Paul_T29", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Paul_T30() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Paul_T30", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Paul_WEOSA() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Paul_WEOSA", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Peter_RC() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Peter_RC", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Peter_RHS() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Peter_RHS", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Peter_SABU() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Peter_SABU", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Peter_Sample_Speed2() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Peter_Sample_Speed2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Peter_SSC() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Peter_SSC", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Peter_T01() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Peter_T01", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Peter_T02() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Peter_T02", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Peter_T03() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Peter_T03", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Peter_T04() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Peter_T04", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Peter_T05() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Peter_T05", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Peter_T06() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Peter_T06", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Peter_T07() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Peter_T07", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Peter_T08() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Peter_T08", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Peter_T09() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Peter_T09", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Peter_T10() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Peter_T10", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Peter_T11() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Peter_T11", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Peter_T12() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Peter_T12", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Peter_T13() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Peter_T13", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Peter_T14() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Peter_T14", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Peter_T15() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Peter_T15", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Peter_T16() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Peter_T16", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Peter_T17() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Peter_T17", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Peter_T18() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Peter_T18", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Peter_T19() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Peter_T19", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Peter_T20() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Peter_T20", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Peter_T21() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Peter_T21", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Peter_T22() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Peter_T22", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Peter_T23() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Peter_T23", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Peter_T24() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Peter_T24", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Peter_T25() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Peter_T25", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Peter_T26() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Peter_T26", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Peter_T27() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Peter_T27", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Peter_T28() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Peter_T28", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Peter_T29() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Peter_T29", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Peter_T30() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Peter_T30", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Peter_WEOSA() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Peter_WEOSA", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Rachel_RC() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Rachel_RC", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Rachel_RHS() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Rachel_RHS", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Rachel_SABU() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Rachel_SABU", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Rachel_Sample_Speed2() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Rachel_Sample_Speed2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Rachel_SSC() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Rachel_SSC", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Rachel_T01() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Rachel_T01", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Rachel_T02() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Rachel_T02", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Rachel_T03() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Rachel_T03", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Rachel_T04() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Rachel_T04", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Rachel_T05() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Rachel_T05", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Rachel_T06() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Rachel_T06", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Rachel_T07() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Rachel_T07", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Rachel_T08() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Rachel_T08", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Rachel_T09() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Rachel_T09", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Rachel_T10() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Rachel_T10", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Rachel_T11() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Rachel_T11", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Rachel_T12() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Rachel_T12", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Rachel_T13() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Rachel_T13", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Rachel_T14() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Rachel_T14", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Rachel_T15() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Rachel_T15", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Rachel_T16() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Rachel_T16", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Rachel_T17() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Rachel_T17", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Rachel_T18() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Rachel_T18", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Rachel_T19() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Rachel_T19", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Rachel_T20() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Rachel_T20", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Rachel_T21() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Rachel_T21", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Rachel_T22() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Rachel_T22", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Rachel_T23() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Rachel_T23", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Rachel_T24() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Rachel_T24", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Rachel_T25() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Rachel_T25", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Rachel_T26() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Rachel_T26", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Rachel_T27() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Rachel_T27", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Rachel_T28() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Rachel_T28", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Rachel_T29() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Rachel_T29", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Rachel_T30() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Rachel_T30", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Rachel_WEOSA() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Rachel_WEOSA", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property SFX_AirHorn() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("SFX_AirHorn", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property SFX_Alarm() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("SFX_Alarm", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property SFX_Beep() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("SFX_Beep", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property SFX_BellBeep() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("SFX_BellBeep", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property SFX_BellGong() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("SFX_BellGong", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property SFX_BellNote1() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("SFX_BellNote1", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property SFX_BellNote2() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("SFX_BellNote2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property SFX_CarHorn() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("SFX_CarHorn", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property SFX_Guitar() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("SFX_Guitar", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property SFX_Klaxon() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("SFX_Klaxon", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property SFX_ShipHorn() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("SFX_ShipHorn", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property SFX_TruckHorn() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("SFX_TruckHorn", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property SFX_Violin() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("SFX_Violin", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
