Imports System.Data.OracleClient

Namespace clsHINBAN

    '***************************************************************
    '*  機能：品番マスタ(HINBAN)参照
    '***************************************************************
    Public Class mclsHINBAN

        ''' <summary>
        ''' Program ID written on error-log lines from this class.
        ''' </summary>
        Private Const mstrPGMID As String = "clsHINBAN"

        ''' <summary>
        ''' Holds the columns Fnc品番_Get copies from one HINBAN row, each converted with CInt.
        ''' </summary>
        Public Structure udtHINBAN
            Public mintKISETU As Integer
            Public mintKIKAKCD1 As Integer
            Public mintKIKAKCD2 As Integer
            Public mintKIKAKCD3 As Integer
            Public mintKIKAKCD4 As Integer
            Public mintKIKAKCD5 As Integer
            Public mintKIKAKCD6 As Integer
            Public mintHINKUBN1 As Integer
            Public mintHINKUBN2 As Integer
            Public mintLABELNO As Integer
        End Structure

        ''' <summary>
        ''' The caller must set both before calling; nothing in this class opens the connection.
        ''' </summary>
        Public mcnnMate As OracleConnection
        Public mobjcommDB As clsCommDB.mclsCommDB

        Public mintKAISYA As Integer
        Public mintMAKER As Integer
        ''' <summary>
        ''' The lookup key is company, maker and this product code together.
        ''' </summary>
        Public mstrHINBAN As String = ""
        Public mstrHINBAN_NM As String = ""
        ''' <summary>Fnc品番_Get の結果。添字 0 だけ使う。</summary>
        Public mudtHINBAN(0) As udtHINBAN

        ''' <summary>
        ''' 品番があれば True で mstrHINBAN_NM に名称。無ければ False で名称は空。
        ''' </summary>
        Public Function Fnc品番_Check() As Boolean
            ' The name is cleared first, so a missing code never keeps the previous name.
            mstrHINBAN_NM = ""
            ' This shares one query with Fnc品番_Get and reads more columns than the check needs.
            Dim drowData As DataRow = fncHINBAN_Row()
            If drowData Is Nothing Then Return False
            mstrHINBAN_NM = drowData("NM").ToString
            Return True
        End Function

        ''' <summary>
        ''' 品番があれば True で mudtHINBAN(0) に季節・企画コード・品番区分・ラベル番号。
        ''' </summary>
        Public Function Fnc品番_Get() As Boolean
            Dim drowData As DataRow = fncHINBAN_Row()
            ' On a miss or SQL error, mudtHINBAN(0) keeps the values from the last successful
            ' call.
            If drowData Is Nothing Then Return False
            With mudtHINBAN(0)
                ' Columns are read by name, so these names must match the column list in
                ' fncHINBAN_Row's SELECT.
                .mintKISETU = CInt(drowData("KISETU"))
                .mintKIKAKCD1 = CInt(drowData("KIKAKCD1"))
                .mintKIKAKCD2 = CInt(drowData("KIKAKCD2"))
                .mintKIKAKCD3 = CInt(drowData("KIKAKCD3"))
                .mintKIKAKCD4 = CInt(drowData("KIKAKCD4"))
                .mintKIKAKCD5 = CInt(drowData("KIKAKCD5"))
                .mintKIKAKCD6 = CInt(drowData("KIKAKCD6"))
                .mintHINKUBN1 = CInt(drowData("HINKUBN1"))
                .mintHINKUBN2 = CInt(drowData("HINKUBN2"))
                .mintLABELNO = CInt(drowData("LABELNO"))
            End With
            Return True
        End Function

        Private Function fncHINBAN_Row() As DataRow
            ' Three key pairs are bound in the order KAISYA, MAKER, HINBAN. The product code is
            ' bound as a parameter, not joined into the SQL text.
            Return mobjcommDB.fncSQL_Row(mcnnMate, mstrPGMID,
                "SELECT NM, KISETU, KIKAKCD1, KIKAKCD2, KIKAKCD3, KIKAKCD4, KIKAKCD5, KIKAKCD6, HINKUBN1, HINKUBN2, LABELNO" &
                " FROM HINBAN WHERE KAISYA = :KAISYA AND MAKER = :MAKER AND HINBAN = :HINBAN",
                "KAISYA", mintKAISYA, "MAKER", mintMAKER, "HINBAN", mstrHINBAN)
        End Function

    End Class

End Namespace
