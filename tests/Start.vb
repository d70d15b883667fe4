''' <summary>
''' Checks the state the program starts in. A new Form1 default instance opens on the login panel at
''' 1024×768 with a demo title. With "Procent drugiego bonusu" removed, the bonus buttons read "+ 5"
''' and "+ 10". The operator list is filled from the database. The JK_MAG3 table and five inline
''' functions exist, and the price and contractor grids hold rows.
''' </summary>
Public Class Start
    <Fact> Public Sub Start_pokazuje_ekran_logowania_z_operatorami_i_tworzy_bufor()
        Ustaw("Procent drugiego bonusu", Nothing)
        Dim F = Formatka()
        Assert.True(F.Panel_Logowanie.Visible)
        Assert.Equal(New Size(1024, 768), F.Size)
        Assert.StartsWith("Magazyn 3 [ver.", F.Text)
        Assert.EndsWith("wersja demo", F.Text)
        Assert.Equal("+ 5", F.Button_DOK_5.Text)
        Assert.Equal("+ 10", F.Button_DOK_10.Text)
        Dim Operatorzy = F.ComboBox_Logowanie_Operator.Items.Cast(Of DataRowView).Select(Function(R) R("oper").ToString).ToList
        Assert.Equal({"[ADMIN] Administrator", "[MAG] Magazynier Jan"}, Operatorzy)
        Assert.Equal(1, Baza("*", "sys.objects", "object_id = OBJECT_ID(N'[dbo].[JK_MAG3]') AND type in (N'U')").Rows.Count)
        For Each Funkcja In {"JK_Dostepne_MAG", "JK_Dostepne_MAG_TWR", "JK_Dostepne_TWR", "JK_Dostepne_not_MAG", "JK_Dostepne_not_MAG_TWR"}
            Assert.Equal(1, Baza("*", "sys.objects", "object_id = OBJECT_ID(N'[dbo].[" & Funkcja & "]') AND type in (N'IF')").Rows.Count)
        Next
        Assert.NotEmpty(F.DGV_Cennik.Rows)
        Assert.NotEmpty(F.DGV_KNT.Rows)
    End Sub
End Class
