''' <summary>
''' IM7581　確度クラス
''' </summary>
Public Class Accuracy_IM7581

    '***** Enumerations
    '***** Structures
    '***** Declarations
    Inherits Accuracy_IM7580A

    '***** Read Only Properties
    ''' <summary>コンストラクタ</summary>
    Public Sub New()
        ' Constructors are not inherited, so only the parameterless one exists here. Set the
        ' inputs with SetParameter.
        MyBase.New()

    End Sub

End Class
