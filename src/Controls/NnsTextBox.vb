Namespace NnsTextBox

    ''' <summary>
    ''' 入力テキストボックス。画面デザイナーが設定する Nns 系プロパティを保持する。
    ''' この画面の項目はすべて ReadOnly の表示専用で、入力チェックは行わない。
    ''' </summary>
    Public Class NnsTextBox
        Inherits System.Windows.Forms.TextBox

        ''' <summary>
        ''' CHAR_MODE has only DEFAULT, and USE_MODE has only All and SuuJi, as the values the
        ''' designer settings can take.
        ''' </summary>
        Public Enum CHAR_MODE
            [DEFAULT]
        End Enum

        Public Enum USE_MODE
            All
            SuuJi
        End Enum

        ''' <summary>
        ''' These are plain auto-properties, and nothing in this class reads them. Setting one
        ''' stores the value without changing how the text box behaves.
        ''' </summary>
        Public Property NnsCharMode As CHAR_MODE = CHAR_MODE.DEFAULT
        Public Property NnsMode As USE_MODE = USE_MODE.All
        Public Property NnsDecimal As Integer
        Public Property NnsDefault As String = ""
        Public Property NnsErrValue As Boolean
        Public Property NnsExitCheck As Boolean
        Public Property NnsFormat As String = ""
        ''' <summary>
        ''' The value is stored only; it does not set TextBox.MaxLength.
        ''' </summary>
        Public Property NnsMaxByte As Integer
        Public Property NnsMaxValue As Decimal
        Public Property NnsMinValue As Decimal
        Public Property NnsMsg As String = ""
        Public Property NnsNextFocus As Boolean
        Public Property NnsOnlyChar As String = ""
        Public Property NnsSelAll As Boolean
        Public Property Nnsﾏｲﾅｽ As Boolean

    End Class

End Namespace
