''' <summary>
''' Groups three structures that carry master-table rows as plain strings; the outer class has no
''' members of its own. Each structure pairs public fields with a set method that fills every field
''' from positional parameters, in declaration order, so callers must pass values in exactly that
''' order. As structures, they are copied on assignment, so a set call changes only the copy it is
''' made on.
''' </summary>
Public Class SYSTEM_INFO
    Public Structure UserMaster
        Public ID As String
        Public HI_NO As String
        Public HO_NO As String
        Public USER As String
        Public KANA As String
        Public SEX As String
        Public BDATE As String
        Public ADDRESS As String
        Public CARE As String
        Public NDATE As String
        Public TDATE As String
        Public SDATE As String
        Public EDATE As String
        Public REMARKS As String
        Public NAME1 As String
        Public REL1 As String
        Public ADD1 As String
        Public TEL1 As String
        Public NAME2 As String
        Public REL2 As String
        Public ADD2 As String
        Public TEL2 As String
        ''' <summary>
        ''' per1 through per22 map one-to-one onto the 22 fields, from ID to TEL2, in the order they
        ''' are declared. Because every parameter is a String, two swapped arguments are stored in
        ''' the wrong fields with no error.
        ''' </summary>
        Public Sub setUserMaster(ByVal per1 As String, ByVal per2 As String, ByVal per3 As String, _
                                 ByVal per4 As String, ByVal per5 As String, ByVal per6 As String, _
                                 ByVal per7 As String, ByVal per8 As String, ByVal per9 As String, _
                                 ByVal per10 As String, ByVal per11 As String, ByVal per12 As String, _
                                 ByVal per13 As String, ByVal per14 As String, ByVal per15 As String, _
                                 ByVal per16 As String, ByVal per17 As String, ByVal per18 As String, _
                                 ByVal per19 As String, ByVal per20 As String, ByVal per21 As String, _
                                 ByVal per22 As String)
            ID = per1
            HI_NO = per2
            HO_NO = per3
            USER = per4
            KANA = per5
            SEX = per6
            BDATE = per7
            ADDRESS = per8
            CARE = per9
            NDATE = per10
            TDATE = per11
            SDATE = per12
            EDATE = per13
            REMARKS = per14
            NAME1 = per15
            REL1 = per16
            ADD1 = per17
            TEL1 = per18
            NAME2 = per19
            REL2 = per20
            ADD2 = per21
            TEL2 = per22
        End Sub
    End Structure

    ' ケアマネマスター
    Public Structure CareManeMaster
        Public ID As String
        Public PASS As String
        Public RECNO As String
        Public NAME As String
        Public OFFICE As String
        ''' <summary>
        ''' per1 to per5 fill ID, PASS, RECNO, NAME and OFFICE, in that order.
        ''' </summary>
        Public Sub setCareManeMaster(ByVal per1 As String, ByVal per2 As String, ByVal per3 As String, _
                                     ByVal per4 As String, ByVal per5 As String)
            ID = per1
            PASS = per2
            RECNO = per3
            NAME = per4
            OFFICE = per5
        End Sub
    End Structure

    ' 事業所マスター
    Public Structure CareOfiiceMaster
        Public ID As String
        Public NAME As String
        Public ADDRESS As String
        ''' <summary>
        ''' per1 to per3 fill ID, NAME and ADDRESS, in that order.
        ''' </summary>
        Public Sub setCareOfiiceMaster(ByVal per1 As String, ByVal per2 As String, ByVal per3 As String)
            ID = per1
            NAME = per2
            ADDRESS = per3
        End Sub
    End Structure
End Class
