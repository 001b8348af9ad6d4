Imports System

Namespace My.Resources
    
    '''<summary>
    '''  Une classe de ressource fortement typée destinée, entre autres, à la consultation des chaînes localisées.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  Retourne l'instance ResourceManager mise en cache utilisée par cette classe.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("MP4XtraAtomRemover.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Remplace la propriété CurrentUICulture du thread actuel pour toutes
        '''  les recherches de ressources à l'aide de cette classe de ressource fortement typée.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend ReadOnly Property _EN_ResStringAbout1() As String
            Get
                Return ResourceManager.GetString("_EN_ResStringAbout1", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _EN_ResStringAbout2() As String
            Get
                Return ResourceManager.GetString("_EN_ResStringAbout2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _EN_ResStringAbout3() As String
            Get
                Return ResourceManager.GetString("_EN_ResStringAbout3", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _EN_ResStringAbout4() As String
            Get
                Return ResourceManager.GetString("_EN_ResStringAbout4", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _EN_ResStringAbout5() As String
            Get
                Return ResourceManager.GetString("_EN_ResStringAbout5", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _EN_ResStringAbout6() As String
            Get
                Return ResourceManager.GetString("_EN_ResStringAbout6", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _EN_ResStringAbout7() As String
            Get
                Return ResourceManager.GetString("_EN_ResStringAbout7", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _EN_ResStringBackgroundThreadBusy() As String
            Get
                Return ResourceManager.GetString("_EN_ResStringBackgroundThreadBusy", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _EN_ResStringButtonAbout() As String
            Get
                Return ResourceManager.GetString("_EN_ResStringButtonAbout", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _EN_ResStringButtonCleanFile() As String
            Get
                Return ResourceManager.GetString("_EN_ResStringButtonCleanFile", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _EN_ResStringButtonDonate() As String
            Get
                Return ResourceManager.GetString("_EN_ResStringButtonDonate", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _EN_ResStringButtonExit() As String
            Get
                Return ResourceManager.GetString("_EN_ResStringButtonExit", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _EN_ResStringButtonSelectSource() As String
            Get
                Return ResourceManager.GetString("_EN_ResStringButtonSelectSource", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _EN_ResStringCleanSuccessful1() As String
            Get
                Return ResourceManager.GetString("_EN_ResStringCleanSuccessful1", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _EN_ResStringCleanSuccessful2() As String
            Get
                Return ResourceManager.GetString("_EN_ResStringCleanSuccessful2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _EN_ResStringCleanSuccessful3() As String
            Get
                Return ResourceManager.GetString("_EN_ResStringCleanSuccessful3", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _EN_ResStringCleanSuccessful4() As String
            Get
                Return ResourceManager.GetString("_EN_ResStringCleanSuccessful4", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _EN_ResStringContactWhenError() As String
            Get
                Return ResourceManager.GetString("_EN_ResStringContactWhenError", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _EN_ResStringCopyright() As String
            Get
                Return ResourceManager.GetString("_EN_ResStringCopyright", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _EN_ResStringError() As String
            Get
                Return ResourceManager.GetString("_EN_ResStringError", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _EN_ResStringErrorAtomWithNullLength() As String
            Get
                Return ResourceManager.GetString("_EN_ResStringErrorAtomWithNullLength", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _EN_ResStringErrorFailedReadingAtomLength() As String
            Get
                Return ResourceManager.GetString("_EN_ResStringErrorFailedReadingAtomLength", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _EN_ResStringErrorFailedReadingAtomType() As String
            Get
                Return ResourceManager.GetString("_EN_ResStringErrorFailedReadingAtomType", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _EN_ResStringErrorFileTooSmall() As String
            Get
                Return ResourceManager.GetString("_EN_ResStringErrorFileTooSmall", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _EN_ResStringErrorIncompleteAtom() As String
            Get
                Return ResourceManager.GetString("_EN_ResStringErrorIncompleteAtom", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _EN_ResStringErrorInvalidAtomLength() As String
            Get
                Return ResourceManager.GetString("_EN_ResStringErrorInvalidAtomLength", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _EN_ResStringErrorInvalidAtomSize() As String
            Get
                Return ResourceManager.GetString("_EN_ResStringErrorInvalidAtomSize", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _EN_ResStringErrorInvalidSourceFile() As String
            Get
                Return ResourceManager.GetString("_EN_ResStringErrorInvalidSourceFile", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _EN_ResStringErrorNonSupportedSourceFile() As String
            Get
                Return ResourceManager.GetString("_EN_ResStringErrorNonSupportedSourceFile", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _EN_ResStringErrorRemovalOfXtraAtomFailed() As String
            Get
                Return ResourceManager.GetString("_EN_ResStringErrorRemovalOfXtraAtomFailed", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _EN_ResStringErrorTooManyAtoms() As String
            Get
                Return ResourceManager.GetString("_EN_ResStringErrorTooManyAtoms", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _EN_ResStringErrorUnexpectedEndOfFile() As String
            Get
                Return ResourceManager.GetString("_EN_ResStringErrorUnexpectedEndOfFile", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _EN_ResStringGroupBox1() As String
            Get
                Return ResourceManager.GetString("_EN_ResStringGroupBox1", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _EN_ResStringGroupBox2() As String
            Get
                Return ResourceManager.GetString("_EN_ResStringGroupBox2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _EN_ResStringLabel1() As String
            Get
                Return ResourceManager.GetString("_EN_ResStringLabel1", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _EN_ResStringLabel2() As String
            Get
                Return ResourceManager.GetString("_EN_ResStringLabel2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _EN_ResStringLabel3() As String
            Get
                Return ResourceManager.GetString("_EN_ResStringLabel3", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _EN_ResStringLabel4() As String
            Get
                Return ResourceManager.GetString("_EN_ResStringLabel4", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _EN_ResStringNote1() As String
            Get
                Return ResourceManager.GetString("_EN_ResStringNote1", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _EN_ResStringNote2() As String
            Get
                Return ResourceManager.GetString("_EN_ResStringNote2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _EN_ResStringNoXtraAtom() As String
            Get
                Return ResourceManager.GetString("_EN_ResStringNoXtraAtom", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _EN_ResStringOverwrite() As String
            Get
                Return ResourceManager.GetString("_EN_ResStringOverwrite", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _EN_ResStringSelectSrcFile() As String
            Get
                Return ResourceManager.GetString("_EN_ResStringSelectSrcFile", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _EN_ResStringVersion() As String
            Get
                Return ResourceManager.GetString("_EN_ResStringVersion", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _EN_ResStringWarning() As String
            Get
                Return ResourceManager.GetString("_EN_ResStringWarning", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _FR_ResStringAbout1() As String
            Get
                Return ResourceManager.GetString("_FR_ResStringAbout1", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _FR_ResStringAbout2() As String
            Get
                Return ResourceManager.GetString("_FR_ResStringAbout2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _FR_ResStringAbout3() As String
            Get
                Return ResourceManager.GetString("_FR_ResStringAbout3", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _FR_ResStringAbout4() As String
            Get
                Return ResourceManager.GetString("_FR_ResStringAbout4", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _FR_ResStringAbout5() As String
            Get
                Return ResourceManager.GetString("_FR_ResStringAbout5", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _FR_ResStringAbout6() As String
            Get
                Return ResourceManager.GetString("_FR_ResStringAbout6", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _FR_ResStringAbout7() As String
            Get
                Return ResourceManager.GetString("_FR_ResStringAbout7", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _FR_ResStringBackgroundThreadBusy() As String
            Get
                Return ResourceManager.GetString("_FR_ResStringBackgroundThreadBusy", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _FR_ResStringButtonAbout() As String
            Get
                Return ResourceManager.GetString("_FR_ResStringButtonAbout", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _FR_ResStringButtonCleanFile() As String
            Get
                Return ResourceManager.GetString("_FR_ResStringButtonCleanFile", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _FR_ResStringButtonDonate() As String
            Get
                Return ResourceManager.GetString("_FR_ResStringButtonDonate", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _FR_ResStringButtonExit() As String
            Get
                Return ResourceManager.GetString("_FR_ResStringButtonExit", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _FR_ResStringButtonSelectSource() As String
            Get
                Return ResourceManager.GetString("_FR_ResStringButtonSelectSource", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _FR_ResStringCleanSuccessful1() As String
            Get
                Return ResourceManager.GetString("_FR_ResStringCleanSuccessful1", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _FR_ResStringCleanSuccessful2() As String
            Get
                Return ResourceManager.GetString("_FR_ResStringCleanSuccessful2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _FR_ResStringCleanSuccessful3() As String
            Get
                Return ResourceManager.GetString("_FR_ResStringCleanSuccessful3", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _FR_ResStringCleanSuccessful4() As String
            Get
                Return ResourceManager.GetString("_FR_ResStringCleanSuccessful4", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _FR_ResStringContactWhenError() As String
            Get
                Return ResourceManager.GetString("_FR_ResStringContactWhenError", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _FR_ResStringCopyright() As String
            Get
                Return ResourceManager.GetString("_FR_ResStringCopyright", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _FR_ResStringError() As String
            Get
                Return ResourceManager.GetString("_FR_ResStringError", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _FR_ResStringErrorAtomWithNullLength() As String
            Get
                Return ResourceManager.GetString("_FR_ResStringErrorAtomWithNullLength", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _FR_ResStringErrorFailedReadingAtomLength() As String
            Get
                Return ResourceManager.GetString("_FR_ResStringErrorFailedReadingAtomLength", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _FR_ResStringErrorFailedReadingAtomType() As String
            Get
                Return ResourceManager.GetString("_FR_ResStringErrorFailedReadingAtomType", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _FR_ResStringErrorFileTooSmall() As String
            Get
                Return ResourceManager.GetString("_FR_ResStringErrorFileTooSmall", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _FR_ResStringErrorIncompleteAtom() As String
            Get
                Return ResourceManager.GetString("_FR_ResStringErrorIncompleteAtom", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _FR_ResStringErrorInvalidAtomLength() As String
            Get
                Return ResourceManager.GetString("_FR_ResStringErrorInvalidAtomLength", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _FR_ResStringErrorInvalidAtomSize() As String
            Get
                Return ResourceManager.GetString("_FR_ResStringErrorInvalidAtomSize", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _FR_ResStringErrorInvalidSourceFile() As String
            Get
                Return ResourceManager.GetString("_FR_ResStringErrorInvalidSourceFile", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _FR_ResStringErrorNonSupportedSourceFile() As String
            Get
                Return ResourceManager.GetString("_FR_ResStringErrorNonSupportedSourceFile", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _FR_ResStringErrorRemovalOfXtraAtomFailed() As String
            Get
                Return ResourceManager.GetString("_FR_ResStringErrorRemovalOfXtraAtomFailed", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _FR_ResStringErrorTooManyAtoms() As String
            Get
                Return ResourceManager.GetString("_FR_ResStringErrorTooManyAtoms", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _FR_ResStringErrorUnexpectedEndOfFile() As String
            Get
                Return ResourceManager.GetString("_FR_ResStringErrorUnexpectedEndOfFile", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _FR_ResStringGroupBox1() As String
            Get
                Return ResourceManager.GetString("_FR_ResStringGroupBox1", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _FR_ResStringGroupBox2() As String
            Get
                Return ResourceManager.GetString("_FR_ResStringGroupBox2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _FR_ResStringLabel1() As String
            Get
                Return ResourceManager.GetString("_FR_ResStringLabel1", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _FR_ResStringLabel2() As String
            Get
                Return ResourceManager.GetString("_FR_ResStringLabel2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _FR_ResStringLabel3() As String
            Get
                Return ResourceManager.GetString("_FR_ResStringLabel3", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _FR_ResStringLabel4() As String
            Get
                Return ResourceManager.GetString("_FR_ResStringLabel4", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _FR_ResStringNote1() As String
            Get
                Return ResourceManager.GetString("_FR_ResStringNote1", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _FR_ResStringNote2() As String
            Get
                Return ResourceManager.GetString("_FR_ResStringNote2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _FR_ResStringNoXtraAtom() As String
            Get
                Return ResourceManager.GetString("_FR_ResStringNoXtraAtom", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _FR_ResStringOverwrite() As String
            Get
                Return ResourceManager.GetString("_FR_ResStringOverwrite", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _FR_ResStringSelectSrcFile() As String
            Get
                Return ResourceManager.GetString("_FR_ResStringSelectSrcFile", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _FR_ResStringVersion() As String
            Get
                Return ResourceManager.GetString("_FR_ResStringVersion", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _FR_ResStringWarning() As String
            Get
                Return ResourceManager.GetString("_FR_ResStringWarning", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property drapeau_anglais_americain() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("drapeau_anglais_americain", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property drapeau_France() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("drapeau_France", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
