Imports System.Data.SqlClient

Namespace Obredex.Data.Eta

    ''' <summary>Balance tables rebuilt from the movements.</summary>
    Public Class Mizan
        Dim Command As SqlCommand

        Sub New(_Command As SqlCommand)
            Command = _Command
        End Sub

        ''' <summary>
        ''' Rebuilds one cash code's KASMIZDEGER rows from KASAHAR (KASRAKTIP 1: local amounts, 2:
        ''' foreign amounts per currency, 3: number of lines, as KASDOVKOD 'ADET'; debit = flag 1,
        ''' credit = flag 2) and the card's KASBAKIYE (local debit minus credit).
        ''' </summary>
        Public Sub Kasa(KasKod As String)
            KasKod = If(KasKod, "").Trim
            Yaz(Command, "DELETE FROM KASMIZDEGER WHERE KASKOD=@E0", KasKod)
            Yaz(Command, "INSERT INTO KASMIZDEGER (KASKOD,KASDOVKOD,KASRAKTIP,KASBORC,KASALACAK) " &
                "SELECT @E0,'',1,ISNULL(SUM(CASE WHEN KASHARGCFLAG=1 THEN KASHARTUTAR ELSE 0 END),0),ISNULL(SUM(CASE WHEN KASHARGCFLAG=2 THEN KASHARTUTAR ELSE 0 END),0) " &
                "FROM KASAHAR WHERE KASHARKASKOD=@E0", KasKod)
            Yaz(Command, "INSERT INTO KASMIZDEGER (KASKOD,KASDOVKOD,KASRAKTIP,KASBORC,KASALACAK) " &
                "SELECT @E0,KASHARDOVKOD,2,SUM(CASE WHEN KASHARGCFLAG=1 THEN KASHARDOVTUTAR ELSE 0 END),SUM(CASE WHEN KASHARGCFLAG=2 THEN KASHARDOVTUTAR ELSE 0 END) " &
                "FROM KASAHAR WHERE KASHARKASKOD=@E0 AND KASHARDOVKOD<>'' GROUP BY KASHARDOVKOD", KasKod)
            Yaz(Command, "INSERT INTO KASMIZDEGER (KASKOD,KASDOVKOD,KASRAKTIP,KASBORC,KASALACAK) " &
                "SELECT @E0,'ADET',3,ISNULL(SUM(CASE WHEN KASHARGCFLAG=1 THEN 1 ELSE 0 END),0),ISNULL(SUM(CASE WHEN KASHARGCFLAG=2 THEN 1 ELSE 0 END),0) " &
                "FROM KASAHAR WHERE KASHARKASKOD=@E0", KasKod)
            Yaz(Command, "UPDATE KASAKART SET KASBAKIYE=ISNULL((SELECT SUM(KASBORC-KASALACAK) FROM KASMIZDEGER WHERE KASKOD=@E0 AND KASRAKTIP=1),0) WHERE KASKOD=@E0", KasKod)
        End Sub

    End Class

End Namespace
