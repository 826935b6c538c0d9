''' <summary>
''' IM7585　確度クラス
''' </summary>
Public Class Accuracy_IM7585

    '***** Enumerations
    '***** Structures
    '***** Declarations
    Inherits Accuracy_IM7583

    '***** Read Only Properties
    ''' <summary>コンストラクタ</summary>
    Public Sub New()
        ' Constructors are not inherited, so only the parameterless one exists here. Set the
        ' inputs with SetParameter.
        MyBase.New()

    End Sub

End Class
