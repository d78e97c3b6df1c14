Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class ResourceECG_de
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Friend Sub New()
            MyBase.New
        End Sub
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("ECGViewerLight.ResourceECG-de", GetType(ResourceECG_de).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend Shared ReadOnly Property ECGDelete() As String
            Get
                Return ResourceManager.GetString("ECGDelete", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorFileNotFound() As String
            Get
                Return ResourceManager.GetString("ErrorFileNotFound", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LinkOmronHomepage() As String
            Get
                Return ResourceManager.GetString("LinkOmronHomepage", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgAppNeedsRestart() As String
            Get
                Return ResourceManager.GetString("msgAppNeedsRestart", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgAppNeedsRestart2() As String
            Get
                Return ResourceManager.GetString("msgAppNeedsRestart2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgAskAreYouSure() As String
            Get
                Return ResourceManager.GetString("msgAskAreYouSure", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgDatabaseNotFound() As String
            Get
                Return ResourceManager.GetString("msgDatabaseNotFound", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgECGDelete() As String
            Get
                Return ResourceManager.GetString("msgECGDelete", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgEcgDllNotFound() As String
            Get
                Return ResourceManager.GetString("msgEcgDllNotFound", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgGdtDllNotFound() As String
            Get
                Return ResourceManager.GetString("msgGdtDllNotFound", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgNoEcgDataToShow() As String
            Get
                Return ResourceManager.GetString("msgNoEcgDataToShow", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PrintPageNum() As String
            Get
                Return ResourceManager.GetString("PrintPageNum", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property statFilesFound() As String
            Get
                Return ResourceManager.GetString("statFilesFound", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property statPatients() As String
            Get
                Return ResourceManager.GetString("statPatients", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property txtDelete() As String
            Get
                Return ResourceManager.GetString("txtDelete", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property txtPatientAdd() As String
            Get
                Return ResourceManager.GetString("txtPatientAdd", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property txtPatientDelete() As String
            Get
                Return ResourceManager.GetString("txtPatientDelete", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property txtPatientEdit() As String
            Get
                Return ResourceManager.GetString("txtPatientEdit", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property txtSave() As String
            Get
                Return ResourceManager.GetString("txtSave", resourceCulture)
            End Get
        End Property
    End Class
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class ResourceECG_en
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Friend Sub New()
            MyBase.New
        End Sub
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("ECGViewerLight.ResourceECG-en", GetType(ResourceECG_en).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend Shared ReadOnly Property ECGDelete() As String
            Get
                Return ResourceManager.GetString("ECGDelete", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorFileNotFound() As String
            Get
                Return ResourceManager.GetString("ErrorFileNotFound", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LinkOmronHomepage() As String
            Get
                Return ResourceManager.GetString("LinkOmronHomepage", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgAppNeedsRestart() As String
            Get
                Return ResourceManager.GetString("msgAppNeedsRestart", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgAppNeedsRestart2() As String
            Get
                Return ResourceManager.GetString("msgAppNeedsRestart2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgAskAreYouSure() As String
            Get
                Return ResourceManager.GetString("msgAskAreYouSure", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgDatabaseNotFound() As String
            Get
                Return ResourceManager.GetString("msgDatabaseNotFound", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgECGDelete() As String
            Get
                Return ResourceManager.GetString("msgECGDelete", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgEcgDllNotFound() As String
            Get
                Return ResourceManager.GetString("msgEcgDllNotFound", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgGdtDllNotFound() As String
            Get
                Return ResourceManager.GetString("msgGdtDllNotFound", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgNoEcgDataToShow() As String
            Get
                Return ResourceManager.GetString("msgNoEcgDataToShow", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PrintPageNum() As String
            Get
                Return ResourceManager.GetString("PrintPageNum", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property statFilesFound() As String
            Get
                Return ResourceManager.GetString("statFilesFound", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property statPatients() As String
            Get
                Return ResourceManager.GetString("statPatients", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property txtDelete() As String
            Get
                Return ResourceManager.GetString("txtDelete", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property txtPatientAdd() As String
            Get
                Return ResourceManager.GetString("txtPatientAdd", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property txtPatientDelete() As String
            Get
                Return ResourceManager.GetString("txtPatientDelete", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property txtPatientEdit() As String
            Get
                Return ResourceManager.GetString("txtPatientEdit", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property txtSave() As String
            Get
                Return ResourceManager.GetString("txtSave", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
