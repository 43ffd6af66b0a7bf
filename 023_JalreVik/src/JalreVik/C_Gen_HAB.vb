' Partial class holding state shared by every instance, set once when the type is first used: a
' collection loaded from a fixed list of numbers, then a flag that decides whether the "HAB"
' module is fetched.
Imports System.Windows.Forms
Imports System.Windows.Forms.Form
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports LanviVo.C_Comm
Imports LanviVo.C_Optionen
Imports LanviVo.C_XML
Imports LanviVo.C_XMLKeys
Imports CalbeTra.M_Maske
Imports CalbeTra.C_CommGl
Imports JalviVia.M_DxComm
Imports CAS.M_Const_CAS
Imports DorlaVex.M_Const
Imports MidetorLocCore.C_Loc
Imports MidetorLocCore.M_LocRes
Imports MidetorLocCore.M_Loc
Imports LanreTo.M_AppRegister
Imports LanreTo.M_Qdefs
Imports LanreTo.C_Par
Imports JaldeRio.GenModuleRegistry

Namespace JalreVik
  ''' <summary>Generierung Anzeigemasken</summary>
  Partial Public Class C_Gen_HAB
    Inherits C_GenOld

#Region "Properties"
  ''' <summary>
  ''' Field initializers run before the shared constructor's body, so this collection is already
  ''' loaded when the flag below is read.
  ''' </summary>
  Private Shared ReadOnly ColString As Collection = LoadColString(0, "1294, 1295,3154", "")
  Private Shared useNewGenerator As Boolean

#End Region

#Region "Constructors..."

    ''' <summary /> 
    Shared Sub New()
      ' Only exactly 1 turns the flag on; 0, 2 or any other value leaves it False.
      useNewGenerator = GetNumber("DEMO_GENERATOR") = 1
      ' Runs at most once per application domain, and the returned value is discarded.
      If useNewGenerator Then GetModule("HAB", Nothing)
    End Sub

#End Region

    'Stand 08.06.2011  S3154
    'Stand 03.02.2011  S1240
    'Stand 27.01.2011  S3154
    'Stand 06.01.2011  S3154
    'Stand 09.12.2010  S3154
    'Stand 17.11.2010   S1294
    'Stand 04.11.2010  S3154
    'Stand 02.02.2010  S3154
    'Stand 02.02.2010  S3154

  End Class

End Namespace
