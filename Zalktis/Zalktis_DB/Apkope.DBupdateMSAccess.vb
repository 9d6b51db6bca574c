Imports Zalktis.Zalktis_Citi
Imports System.Data.OleDb

Namespace Zalktis_DB
Partial Friend Class Apkope


#Region "DB update"

    ''' <summary>
    ''' Advances the database file one schema step at a time, keyed by the stored versija value, and
    ''' returns True when the chain ends. A versija above this build's Build number, or below 106,
    ''' is refused with a message. Each later If matches one exact value and writes the next one, so
    ''' the following If sees it: a single call takes a file at 112 through 113, 114, 116 and on to
    ''' 547. A file holding 0 gets its Hrono Tips 6 and 7 rows set to 0 and versija set to 17, and
    ''' the 106 check then refuses it.
    ''' </summary>
    Private Shared Function DBupdateMSAccess() As Boolean
        'Pēc Zalktis atjaunināšanas šeit iestādām vērtību, lai nomainītos datubāze
10:     On Error GoTo ErrorHandler
11:     Dim Atb As Boolean = True

20:     If Val(DatuIegūšana.GetAtslega("versija")) > My.Application.Info.Version.Build Then
30:         MessageBox.Show("Šo datufailu bija apstrādājusi jaunākā Zalktis versija XXXX.X. " & DatuIegūšana.GetAtslega("versija") & vbCrLf & "Lūdzu izmantot šo jauno vai vēl jaunāko Zalktis versiju !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
31:         Atb = False
32:         Return Atb
        End If

45:     Dim Komanda As OleDbCommand = New OleDbCommand("", Globals.DBcnn)

60:     If Val(DatuIegūšana.GetAtslega("versija")) = 0 Then
61:         Komanda.CommandText = "BEGIN TRANSACTION"
62:         Komanda.ExecuteNonQuery()
63:         Komanda.CommandText = "Update Hrono SET Tips = 0 WHERE Tips = 6"
64:         Komanda.ExecuteNonQuery()
65:         Komanda.CommandText = "Update Hrono SET Tips = 0 WHERE Tips = 7"
66:         Komanda.ExecuteNonQuery()
67:         Komanda.CommandText = "COMMIT TRANSACTION"
68:         Komanda.ExecuteNonQuery()
69:         If Val(DatuIegūšana.GetAtslega("versija")) < 17 Then DatuIevade.SetAtslega("versija", 17)
90:     End If
92:     If Val(DatuIegūšana.GetAtslega("versija")) < 106 Then
93:         MessageBox.Show("Šī datubāzes faila versija ir vecāka par 2006.3.106 !" & vbCrLf & "Lūdzu sazinies ar Zalktis autoru, lai nokonvertē jūsu datubāzes failu jaunajā formātā !", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
94:         Atb = False
96:         Komanda.Dispose()
98:         Return Atb
        End If
3810:   If Val(DatuIegūšana.GetAtslega("versija")) = 106 Then
3811:       Komanda.CommandText = "BEGIN TRANSACTION"
3812:       Komanda.ExecuteNonQuery()
3814:       Komanda.CommandText = "ALTER TABLE Hrono ADD COLUMN DokTipsEDS INTEGER NOT NULL"
3815:       Komanda.ExecuteNonQuery()
3816:       Komanda.CommandText = "Update Hrono SET DokTipsEDS = 0" : Komanda.ExecuteNonQuery()
3817:       Komanda.CommandText = "ALTER TABLE Atslega ADD COLUMN Aita TEXT(255)" : Komanda.ExecuteNonQuery()
3818:       Komanda.CommandText = "UPDATE Atslega SET Aita=Value" : Komanda.ExecuteNonQuery()
3819:       Komanda.CommandText = "ALTER TABLE Atslega DROP COLUMN [Value]" : Komanda.ExecuteNonQuery()
3820:       Komanda.CommandText = "ALTER TABLE Atslega ADD COLUMN [Value] TEXT(255)" : Komanda.ExecuteNonQuery()
3821:       Komanda.CommandText = "UPDATE Atslega SET [Value]=Aita" : Komanda.ExecuteNonQuery()
3822:       Komanda.CommandText = "ALTER TABLE Atslega DROP COLUMN Aita" : Komanda.ExecuteNonQuery()
3823:       DatuIevade.SetAtslega("versija", "107")
3824:       Komanda.CommandText = "COMMIT TRANSACTION" : Komanda.ExecuteNonQuery()
3825:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2007.1.107. versiju")
3826:   End If
3900:   If Val(DatuIegūšana.GetAtslega("versija")) = 107 Then
3901:       Komanda.CommandText = "BEGIN TRANSACTION" : Komanda.ExecuteNonQuery()
3902:       DatuIevade.SetAtslega("versija", "108")
3903:       Komanda.CommandText = "COMMIT TRANSACTION" : Komanda.ExecuteNonQuery()
3904:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2007.1.108. versiju")
3905:   End If
3910:   If Val(DatuIegūšana.GetAtslega("versija")) = 108 Then
3911:       Komanda.CommandText = "BEGIN TRANSACTION" : Komanda.ExecuteNonQuery()
3912:       Komanda.CommandText = "ALTER TABLE Hrono ADD COLUMN Aita1 TEXT(255)" : Komanda.ExecuteNonQuery()
3913:       Komanda.CommandText = "UPDATE Hrono SET Aita1=Rezerve1" : Komanda.ExecuteNonQuery()
3914:       Komanda.CommandText = "ALTER TABLE Hrono DROP COLUMN Rezerve1" : Komanda.ExecuteNonQuery()
3915:       Komanda.CommandText = "ALTER TABLE Hrono ADD COLUMN Rezerve1 TEXT(255)" : Komanda.ExecuteNonQuery()
3916:       Komanda.CommandText = "UPDATE Hrono SET Rezerve1=Aita1" : Komanda.ExecuteNonQuery()
3917:       Komanda.CommandText = "ALTER TABLE Hrono DROP COLUMN Aita1" : Komanda.ExecuteNonQuery()
3918:       Komanda.CommandText = "ALTER TABLE Hrono ADD COLUMN Aita2 TEXT(255)" : Komanda.ExecuteNonQuery()
3919:       Komanda.CommandText = "UPDATE Hrono SET Aita2=Rezerve2" : Komanda.ExecuteNonQuery()
3920:       Komanda.CommandText = "ALTER TABLE Hrono DROP COLUMN Rezerve2" : Komanda.ExecuteNonQuery()
3921:       Komanda.CommandText = "ALTER TABLE Hrono ADD COLUMN Rezerve2 TEXT(255)" : Komanda.ExecuteNonQuery()
3922:       Komanda.CommandText = "UPDATE Hrono SET Rezerve2=Aita2" : Komanda.ExecuteNonQuery()
3923:       Komanda.CommandText = "ALTER TABLE Hrono DROP COLUMN Aita2" : Komanda.ExecuteNonQuery()
3924:       Komanda.CommandText = "ALTER TABLE Hrono ADD COLUMN Aita3 TEXT(255)" : Komanda.ExecuteNonQuery()
3925:       Komanda.CommandText = "UPDATE Hrono SET Aita3=Rezerve3" : Komanda.ExecuteNonQuery()
3926:       Komanda.CommandText = "ALTER TABLE Hrono DROP COLUMN Rezerve3" : Komanda.ExecuteNonQuery()
3927:       Komanda.CommandText = "ALTER TABLE Hrono ADD COLUMN Rezerve3 TEXT(255)" : Komanda.ExecuteNonQuery()
3928:       Komanda.CommandText = "UPDATE Hrono SET Rezerve3=Aita3" : Komanda.ExecuteNonQuery()
3929:       Komanda.CommandText = "ALTER TABLE Hrono DROP COLUMN Aita3" : Komanda.ExecuteNonQuery()
3930:       DatuIevade.SetAtslega("versija", "110")
3931:       Komanda.CommandText = "COMMIT TRANSACTION" : Komanda.ExecuteNonQuery()
3932:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2007.1.110. versiju")
3933:   End If
3935:   If Val(DatuIegūšana.GetAtslega("versija")) = 110 Then
3936:       Komanda.CommandText = "BEGIN TRANSACTION" : Komanda.ExecuteNonQuery()
3937:       DatuIevade.SetAtslega("versija", "112")
3938:       Komanda.CommandText = "COMMIT TRANSACTION" : Komanda.ExecuteNonQuery()
3939:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2007.1.112. versiju")
3940:   End If
3941:   If Val(DatuIegūšana.GetAtslega("versija")) = 112 Then
3942:       Komanda.CommandText = "BEGIN TRANSACTION" : Komanda.ExecuteNonQuery()
3943:       Komanda.CommandText = "ALTER TABLE Prece ADD COLUMN Svars TEXT(255)" : Komanda.ExecuteNonQuery()
3944:       Komanda.CommandText = "ALTER TABLE Prece ADD COLUMN Materials TEXT(255)" : Komanda.ExecuteNonQuery()
3945:       Komanda.CommandText = "ALTER TABLE Prece DROP COLUMN Rezerve3" : Komanda.ExecuteNonQuery()
3946:       Komanda.CommandText = "UPDATE Prece SET Svars = ''" : Komanda.ExecuteNonQuery()
3947:       Komanda.CommandText = "UPDATE Prece SET Materials = ''" : Komanda.ExecuteNonQuery()
3948:       DatuIevade.SetAtslega("versija", "113")
3949:       Komanda.CommandText = "COMMIT TRANSACTION" : Komanda.ExecuteNonQuery()
3950:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2007.2.113. versiju")
3951:   End If
3952:   If Val(DatuIegūšana.GetAtslega("versija")) = 113 Then
3953:       Komanda.CommandText = "BEGIN TRANSACTION" : Komanda.ExecuteNonQuery()
3954:       DatuIevade.SetAtslega("versija", "114")
3955:       Komanda.CommandText = "COMMIT TRANSACTION" : Komanda.ExecuteNonQuery()
3956:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2007.2.114. versiju")
3957:   End If
3958:   If Val(DatuIegūšana.GetAtslega("versija")) = 114 Then
3959:       Komanda.CommandText = "BEGIN TRANSACTION" : Komanda.ExecuteNonQuery()
3960:       Komanda.CommandText = "ALTER TABLE Personal ADD COLUMN Telefons TEXT(255)" : Komanda.ExecuteNonQuery()
3961:       Komanda.CommandText = "ALTER TABLE Personal ADD COLUMN Fakss TEXT(255)" : Komanda.ExecuteNonQuery()
3962:       DatuIevade.SetAtslega("versija", "116")
3963:       Komanda.CommandText = "COMMIT TRANSACTION" : Komanda.ExecuteNonQuery()
3964:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2007.2.116. versiju")
3965:   End If
3966:   If Val(DatuIegūšana.GetAtslega("versija")) = 116 Then
3967:       Komanda.CommandText = "BEGIN TRANSACTION" : Komanda.ExecuteNonQuery()
3968:       DatuIevade.SetAtslega("versija", "117")
3969:       Komanda.CommandText = "COMMIT TRANSACTION" : Komanda.ExecuteNonQuery()
3970:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2007.3.117. versiju")
3971:   End If
3972:   If Val(DatuIegūšana.GetAtslega("versija")) = 117 Then
3973:       Komanda.CommandText = "BEGIN TRANSACTION" : Komanda.ExecuteNonQuery()
3974:       DatuIevade.SetAtslega("versija", "118")
3975:       Komanda.CommandText = "COMMIT TRANSACTION" : Komanda.ExecuteNonQuery()
3976:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2007.3.118. versiju")
3977:   End If
3978:   If Val(DatuIegūšana.GetAtslega("versija")) = 118 Then
3979:       Komanda.CommandText = "BEGIN TRANSACTION" : Komanda.ExecuteNonQuery()
3980:       Komanda.CommandText = "ALTER TABLE PZrekviziti ADD COLUMN ProjektsID TEXT(255)" : Komanda.ExecuteNonQuery()
3981:       Komanda.CommandText = "ALTER TABLE PZrekviziti ADD COLUMN AgentsID INTEGER NOT NULL" : Komanda.ExecuteNonQuery()
3982:       Komanda.CommandText = "UPDATE PZrekviziti SET ProjektsID = ''" : Komanda.ExecuteNonQuery()
3983:       Komanda.CommandText = "UPDATE PZrekviziti SET AgentsID = -1" : Komanda.ExecuteNonQuery()
3984:       Komanda.CommandText = "CREATE TABLE KomSaimn (KomSaimnID COUNTER)" : Komanda.ExecuteNonQuery()
3985:       Komanda.CommandText = "CREATE UNIQUE INDEX KomSaimnIDIndex ON KomSaimn (KomSaimnID) WITH PRIMARY" : Komanda.ExecuteNonQuery()
3986:       Komanda.CommandText = "ALTER TABLE KomSaimn ADD COLUMN KSTips INTEGER NOT NULL" : Komanda.ExecuteNonQuery()
3987:       Komanda.CommandText = "ALTER TABLE KomSaimn ADD COLUMN KSKods INTEGER NOT NULL" : Komanda.ExecuteNonQuery()
3988:       Komanda.CommandText = "ALTER TABLE KomSaimn ADD COLUMN KSPersonalID INTEGER NOT NULL" : Komanda.ExecuteNonQuery()
3990:       Komanda.CommandText = "ALTER TABLE KomSaimn ADD COLUMN KSDatumsNo DATE NOT NULL" : Komanda.ExecuteNonQuery()
3991:       Komanda.CommandText = "ALTER TABLE KomSaimn ADD COLUMN KSDatumsLidz DATE NOT NULL" : Komanda.ExecuteNonQuery()
3992:       Komanda.CommandText = "ALTER TABLE KomSaimn ADD COLUMN KSNosaukums TEXT(255) NOT NULL" : Komanda.ExecuteNonQuery()
3993:       Komanda.CommandText = "ALTER TABLE KomSaimn ADD COLUMN KSMervieniba TEXT(255) NOT NULL" : Komanda.ExecuteNonQuery()
3995:       Komanda.CommandText = "ALTER TABLE KomSaimn ADD COLUMN KSDaudzumsNo CURRENCY NOT NULL" : Komanda.ExecuteNonQuery()
3996:       Komanda.CommandText = "ALTER TABLE KomSaimn ADD COLUMN KSDaudzumsLidz CURRENCY NOT NULL" : Komanda.ExecuteNonQuery()
3997:       Komanda.CommandText = "ALTER TABLE KomSaimn ADD COLUMN KSCena CURRENCY NOT NULL" : Komanda.ExecuteNonQuery()
3998:       Komanda.CommandText = "ALTER TABLE KomSaimn ADD COLUMN KSPVNLikme INTEGER NOT NULL" : Komanda.ExecuteNonQuery()
3999:       Komanda.CommandText = "ALTER TABLE KomSaimn ADD COLUMN KSKonts TEXT(255) NOT NULL" : Komanda.ExecuteNonQuery()
4000:       Komanda.CommandText = "CREATE TABLE KomSaimnBerns (KomSaimnBernsID COUNTER)" : Komanda.ExecuteNonQuery()
4001:       Komanda.CommandText = "CREATE UNIQUE INDEX KomSaimnBernsIDIndex ON KomSaimnBerns (KomSaimnBernsID) WITH PRIMARY" : Komanda.ExecuteNonQuery()
4002:       Komanda.CommandText = "ALTER TABLE KomSaimnBerns ADD COLUMN KSBKomSaimnID INTEGER NOT NULL" : Komanda.ExecuteNonQuery()
4003:       Komanda.CommandText = "ALTER TABLE KomSaimnBerns ADD COLUMN KSBDatums Date NOT NULL" : Komanda.ExecuteNonQuery()
4004:       Komanda.CommandText = "ALTER TABLE KomSaimnBerns ADD COLUMN KSBDaudzumsNo CURRENCY NOT NULL" : Komanda.ExecuteNonQuery()
4005:       Komanda.CommandText = "ALTER TABLE KomSaimnBerns ADD COLUMN KSBDaudzumsLidz CURRENCY NOT NULL" : Komanda.ExecuteNonQuery()
4006:       Komanda.CommandText = "ALTER TABLE KomSaimnBerns ADD COLUMN KSBCena CURRENCY NOT NULL" : Komanda.ExecuteNonQuery()
4007:       Komanda.CommandText = "ALTER TABLE Personal ADD COLUMN Aktivs INTEGER NOT NULL" : Komanda.ExecuteNonQuery()
4008:       Komanda.CommandText = "UPDATE Personal SET Aktivs = 1" : Komanda.ExecuteNonQuery()
4009:       DatuIevade.SetAtslega("pastvalkods1", "EUR")
4010:       DatuIevade.SetAtslega("pastvalkurss1", "702804")
4011:       DatuIevade.SetAtslega("versija", "119")
4012:       Komanda.CommandText = "COMMIT TRANSACTION" : Komanda.ExecuteNonQuery()
4013:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2008.1.119. versiju")
4014:   End If
4015:   If Val(DatuIegūšana.GetAtslega("versija")) = 119 Then
4016:       Komanda.CommandText = "BEGIN TRANSACTION" : Komanda.ExecuteNonQuery()
4017:       DatuIevade.SetAtslega("versija", "120")
4018:       Komanda.CommandText = "COMMIT TRANSACTION" : Komanda.ExecuteNonQuery()
4019:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2008.1.120. versiju")
4020:   End If
4021:   If Val(DatuIegūšana.GetAtslega("versija")) = 120 Then
4022:       Komanda.CommandText = "BEGIN TRANSACTION" : Komanda.ExecuteNonQuery()
4023:       DatuIevade.SetAtslega("versija", "121")
4024:       Komanda.CommandText = "COMMIT TRANSACTION" : Komanda.ExecuteNonQuery()
4025:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2008.1.121. versiju")
4026:   End If
4027:   If Val(DatuIegūšana.GetAtslega("versija")) = 121 Then
4028:       Komanda.CommandText = "BEGIN TRANSACTION" : Komanda.ExecuteNonQuery()
4029:       Komanda.CommandText = "ALTER TABLE Hrono ADD COLUMN SagDatums Date NOT NULL" : Komanda.ExecuteNonQuery()
4030:       Komanda.CommandText = "Update Hrono SET SagDatums = Datums" : Komanda.ExecuteNonQuery()
4031:       DatuIevade.SetAtslega("versija", "122")
4032:       Komanda.CommandText = "COMMIT TRANSACTION" : Komanda.ExecuteNonQuery()
4033:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2008.1.122. versiju")
4034:   End If
4035:   If Val(DatuIegūšana.GetAtslega("versija")) = 122 Then
4036:       Komanda.CommandText = "BEGIN TRANSACTION" : Komanda.ExecuteNonQuery()
4037:       DatuIevade.SetAtslega("versija", "123")
4038:       Komanda.CommandText = "COMMIT TRANSACTION" : Komanda.ExecuteNonQuery()
4039:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2008.2.123. versiju")
4040:   End If
4041:   If Val(DatuIegūšana.GetAtslega("versija")) = 123 Then
4042:       Komanda.CommandText = "BEGIN TRANSACTION" : Komanda.ExecuteNonQuery()
4043:       DatuIevade.SetAtslega("versija", "124")
4044:       Komanda.CommandText = "COMMIT TRANSACTION" : Komanda.ExecuteNonQuery()
4045:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2008.2.124. versiju")
4046:   End If
4047:   If Val(DatuIegūšana.GetAtslega("versija")) = 124 Then
4048:       Komanda.CommandText = "BEGIN TRANSACTION" : Komanda.ExecuteNonQuery()
4049:       Komanda.CommandText = "ALTER TABLE Hronokont ADD COLUMN PVN TEXT(255) NOT NULL" : Komanda.ExecuteNonQuery()
4050:       Komanda.CommandText = "UPDATE Hronokont SET PVN = ''" : Komanda.ExecuteNonQuery()
4051:       DatuIevade.SetAtslega("versija", "125")
4052:       Komanda.CommandText = "COMMIT TRANSACTION" : Komanda.ExecuteNonQuery()
4053:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2008.3.125. versiju")
4054:   End If
4055:   If Val(DatuIegūšana.GetAtslega("versija")) = 125 Then
4056:       Komanda.CommandText = "BEGIN TRANSACTION" : Komanda.ExecuteNonQuery()
        ' 126. versijā viss kļuda, tālāk būs 128
4059:       DatuIevade.SetAtslega("versija", "126")
4060:       Komanda.CommandText = "COMMIT TRANSACTION" : Komanda.ExecuteNonQuery()
4061:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2008.3.126. versiju")
4062:   End If
4063:   If Val(DatuIegūšana.GetAtslega("versija")) = 126 Then
4064:       Komanda.CommandText = "BEGIN TRANSACTION" : Komanda.ExecuteNonQuery()
4065:       DatuIevade.SetAtslega("versija", "128")
4066:       Komanda.CommandText = "COMMIT TRANSACTION" : Komanda.ExecuteNonQuery()
4067:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2009.1.128. versiju")
4068:   End If
4069:   If Val(DatuIegūšana.GetAtslega("versija")) = 128 Then
4070:       Komanda.CommandText = "BEGIN TRANSACTION" : Komanda.ExecuteNonQuery()
4071:       DatuIevade.SetAtslega("versija", "130")
4072:       Komanda.CommandText = "COMMIT TRANSACTION" : Komanda.ExecuteNonQuery()
4073:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2009.1.130. versiju")
4074:   End If
4075:   If Val(DatuIegūšana.GetAtslega("versija")) = 130 Then
4076:       Komanda.CommandText = "BEGIN TRANSACTION" : Komanda.ExecuteNonQuery()
4077:       DatuIevade.SetAtslega("versija", "131")
4078:       Komanda.CommandText = "COMMIT TRANSACTION" : Komanda.ExecuteNonQuery()
4079:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2009.2.131. versiju")
4080:   End If
4081:   If Val(DatuIegūšana.GetAtslega("versija")) = 131 Then
4082:       Komanda.CommandText = "BEGIN TRANSACTION" : Komanda.ExecuteNonQuery()
4083:       DatuIevade.SetAtslega("versija", "132")
4084:       Komanda.CommandText = "COMMIT TRANSACTION" : Komanda.ExecuteNonQuery()
4085:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2009.2.132. versiju")
4086:   End If
4087:   If Val(DatuIegūšana.GetAtslega("versija")) = 132 Then
4088:       Komanda.CommandText = "BEGIN TRANSACTION"
4089:       Komanda.ExecuteNonQuery()
4090:       DatuIevade.SetAtslega("versija", "133")
4091:       Komanda.CommandText = "COMMIT TRANSACTION"
4092:       Komanda.ExecuteNonQuery()
4093:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2009.3.133. versiju")
4094:   End If
4095:   If Val(DatuIegūšana.GetAtslega("versija")) = 133 Then
4096:       Komanda.CommandText = "BEGIN TRANSACTION"
4097:       Komanda.ExecuteNonQuery()
4098:       DatuIevade.SetAtslega("versija", "134")
4099:       Komanda.CommandText = "COMMIT TRANSACTION"
4100:       Komanda.ExecuteNonQuery()
4101:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2009.3.134. versiju")
4102:   End If
4103:   If Val(DatuIegūšana.GetAtslega("versija")) = 134 Then
4104:       Komanda.CommandText = "BEGIN TRANSACTION"
4105:       Komanda.ExecuteNonQuery()
4106:       DatuIevade.SetAtslega("versija", "135")
4107:       Komanda.CommandText = "COMMIT TRANSACTION"
4108:       Komanda.ExecuteNonQuery()
4109:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2010.1.135. versiju")
4110:   End If
4111:   If Val(DatuIegūšana.GetAtslega("versija")) = 135 Then
4112:       Komanda.CommandText = "BEGIN TRANSACTION"
4113:       Komanda.ExecuteNonQuery()
4114:       DatuIevade.SetAtslega("versija", "136")
4115:       Komanda.CommandText = "COMMIT TRANSACTION"
4116:       Komanda.ExecuteNonQuery()
4117:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2010.1.136. versiju")
4118:   End If
4119:
4120:   If Val(DatuIegūšana.GetAtslega("versija")) = 136 Then
4121:       Komanda.CommandText = "BEGIN TRANSACTION"
4122:       Komanda.ExecuteNonQuery()
4123:       Komanda.CommandText = "UPDATE Hrono SET Dateterm = #01/01/1900 03:00:00 PM# WHERE Kontets=1 And Tips=8 And Datums=Dateterm"
4124:       Komanda.ExecuteNonQuery()
4125:       DatuIevade.SetAtslega("versija", "138")
4126:       Komanda.CommandText = "COMMIT TRANSACTION"
4127:       Komanda.ExecuteNonQuery()
4128:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2010.1.138. versiju")
4129:   End If
4130:
4131:   If Val(DatuIegūšana.GetAtslega("versija")) = 138 Then
4132:       Komanda.CommandText = "BEGIN TRANSACTION"
4135:       Komanda.ExecuteNonQuery()
4136:       DatuIevade.SetAtslega("versija", "139")
4137:       Komanda.CommandText = "COMMIT TRANSACTION"
4138:       Komanda.ExecuteNonQuery()
4139:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2010.1.139. versiju")
4140:   End If
4141:
4142:   If Val(DatuIegūšana.GetAtslega("versija")) = 139 Then
4143:       Komanda.CommandText = "BEGIN TRANSACTION"
4144:       Komanda.ExecuteNonQuery()
4145:       DatuIevade.SetAtslega("versija", "140")
4146:       Komanda.CommandText = "COMMIT TRANSACTION"
4147:       Komanda.ExecuteNonQuery()
4148:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2010.1.140. versiju")
4149:   End If
4150:
4151:
4152:   If Val(DatuIegūšana.GetAtslega("versija")) = 140 Then
4153:       Komanda.CommandText = "BEGIN TRANSACTION"
4154:       Komanda.ExecuteNonQuery()
4155:       Komanda.CommandText = "ALTER TABLE Darbatabelessaraksts ADD COLUMN Izversts INTEGER NOT NULL"
4156:       Komanda.ExecuteNonQuery()
4157:       Komanda.CommandText = "UPDATE Darbatabelessaraksts SET Izversts = 0"
4158:       Komanda.ExecuteNonQuery()
4159:       DatuIevade.SetAtslega("versija", "142")
4160:       Komanda.CommandText = "COMMIT TRANSACTION"
4161:       Komanda.ExecuteNonQuery()
4162:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2010.1.142. versiju")
4163:   End If
4164:   If Val(DatuIegūšana.GetAtslega("versija")) = 142 Then
4165:       Komanda.CommandText = "BEGIN TRANSACTION"
4166:       Komanda.ExecuteNonQuery()
4167:       Komanda.CommandText = "CREATE TABLE Nealga (NealgaID COUNTER)"
4168:       Komanda.ExecuteNonQuery()
4169:       Komanda.CommandText = "CREATE UNIQUE INDEX NealgaIDIndex ON Nealga (NealgaID) WITH PRIMARY"
4170:       Komanda.ExecuteNonQuery()
4171:       Komanda.CommandText = "ALTER TABLE Nealga ADD COLUMN PersonalID INTEGER NOT NULL"
4172:       Komanda.ExecuteNonQuery()
4173:       Komanda.CommandText = "ALTER TABLE Nealga ADD COLUMN Kods INTEGER NOT NULL"
4174:       Komanda.ExecuteNonQuery()
4175:       Komanda.CommandText = "ALTER TABLE Nealga ADD COLUMN KodsTeksts TEXT(255) NOT NULL"
4176:       Komanda.ExecuteNonQuery()
4177:       Komanda.CommandText = "ALTER TABLE Nealga ADD COLUMN Atskaitesdatums Date NOT NULL"
4178:       Komanda.ExecuteNonQuery()
4179:       Komanda.CommandText = "ALTER TABLE Nealga ADD COLUMN Periodsno Date NOT NULL"
4180:       Komanda.ExecuteNonQuery()
4181:       Komanda.CommandText = "ALTER TABLE Nealga ADD COLUMN Periodslidz Date NOT NULL"
4182:       Komanda.ExecuteNonQuery()
4183:       Komanda.CommandText = "ALTER TABLE Nealga ADD COLUMN Izmdatums Date NOT NULL"
4184:       Komanda.ExecuteNonQuery()
4185:       Komanda.CommandText = "ALTER TABLE Nealga ADD COLUMN Ienemums CURRENCY NOT NULL"
4186:       Komanda.ExecuteNonQuery()
4187:       Komanda.CommandText = "ALTER TABLE Nealga ADD COLUMN Neapliekien CURRENCY NOT NULL"
4188:       Komanda.ExecuteNonQuery()
4189:       Komanda.CommandText = "ALTER TABLE Nealga ADD COLUMN Neapliekmin CURRENCY NOT NULL"
4190:       Komanda.ExecuteNonQuery()
4191:       Komanda.CommandText = "ALTER TABLE Nealga ADD COLUMN Atvieglapgad CURRENCY NOT NULL"
4192:       Komanda.ExecuteNonQuery()
4193:       Komanda.CommandText = "ALTER TABLE Nealga ADD COLUMN Papildatvieglkods INTEGER NOT NULL"
4194:       Komanda.ExecuteNonQuery()
4195:       Komanda.CommandText = "ALTER TABLE Nealga ADD COLUMN Papildatvieglsumma CURRENCY NOT NULL"
4196:       Komanda.ExecuteNonQuery()
4197:       Komanda.CommandText = "ALTER TABLE Nealga ADD COLUMN Vsaoisumma CURRENCY NOT NULL"
4198:       Komanda.ExecuteNonQuery()
4199:       Komanda.CommandText = "ALTER TABLE Nealga ADD COLUMN Iemprivpensfondos CURRENCY NOT NULL"
4200:       Komanda.ExecuteNonQuery()
4210:       Komanda.CommandText = "ALTER TABLE Nealga ADD COLUMN Dzivibasapdrospremijaaruzkraj CURRENCY NOT NULL"
4220:       Komanda.ExecuteNonQuery()
4230:       Komanda.CommandText = "ALTER TABLE Nealga ADD COLUMN Dzivibasapdrospremijabezuzkraj CURRENCY NOT NULL"
4240:       Komanda.ExecuteNonQuery()
4250:       Komanda.CommandText = "ALTER TABLE Nealga ADD COLUMN Izdevumi CURRENCY NOT NULL"
4260:       Komanda.ExecuteNonQuery()
4270:       Komanda.CommandText = "ALTER TABLE Nealga ADD COLUMN Ienakumsnokurarekina CURRENCY NOT NULL"
4291:       Komanda.ExecuteNonQuery()
4292:       Komanda.CommandText = "ALTER TABLE Nealga ADD COLUMN IIN CURRENCY NOT NULL"
4300:       Komanda.ExecuteNonQuery()
4310:       DatuIevade.SetAtslega("versija", "143")
4311:       Komanda.CommandText = "COMMIT TRANSACTION"
4312:       Komanda.ExecuteNonQuery()
4313:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2010.2.143. versiju")
4314:   End If
4315:   If Val(DatuIegūšana.GetAtslega("versija")) = 143 Then
4316:       Komanda.CommandText = "BEGIN TRANSACTION"
4317:       Komanda.ExecuteNonQuery()
4322:       DatuIevade.SetAtslega("versija", "144")
4323:       Komanda.CommandText = "COMMIT TRANSACTION"
4324:       Komanda.ExecuteNonQuery()
4325:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2010.2.144. versiju")
4326:   End If
4327:   If Val(DatuIegūšana.GetAtslega("versija")) = 144 Then
4328:       Komanda.CommandText = "BEGIN TRANSACTION"
4329:       Komanda.ExecuteNonQuery()
4330:       DatuIevade.SetAtslega("BilancesValuta", "LVL")
4331:       DatuIevade.SetAtslega("Parskataperiods", "1")
4332:       DatuIevade.SetAtslega("versija", "145")
4333:       Komanda.CommandText = "COMMIT TRANSACTION"
4334:       Komanda.ExecuteNonQuery()
4335:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2010.3.145. versiju")
4336:   End If
4337:   If Val(DatuIegūšana.GetAtslega("versija")) = 145 Then
4338:       Komanda.CommandText = "BEGIN TRANSACTION"
4339:       Komanda.ExecuteNonQuery()
4342:       DatuIevade.SetAtslega("versija", "146")
4343:       Komanda.CommandText = "COMMIT TRANSACTION"
4344:       Komanda.ExecuteNonQuery()
4345:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2010.3.146. versiju")
4346:   End If
4348:   If Val(DatuIegūšana.GetAtslega("versija")) = 146 Then
4349:       Komanda.CommandText = "BEGIN TRANSACTION"
4350:       Komanda.ExecuteNonQuery()
4351:       Komanda.CommandText = "CREATE TABLE PLakts (PLaktsID COUNTER)"
4352:       Komanda.ExecuteNonQuery()
4353:       Komanda.CommandText = "CREATE UNIQUE INDEX PLaktsIDIndex ON PLakts (PLaktsID) WITH PRIMARY"
4354:       Komanda.ExecuteNonQuery()
4355:       Komanda.CommandText = "ALTER TABLE PLakts ADD COLUMN PLsarakstsID INTEGER NOT NULL"
4356:       Komanda.ExecuteNonQuery()
4357:       Komanda.CommandText = "ALTER TABLE PLakts ADD COLUMN PLaktsveids INTEGER NOT NULL"
4358:       Komanda.ExecuteNonQuery()
4359:       Komanda.CommandText = "ALTER TABLE PLakts ADD COLUMN PLaktsnr TEXT(255) NOT NULL"
4360:       Komanda.ExecuteNonQuery()
4361:       Komanda.CommandText = "ALTER TABLE PLakts ADD COLUMN PLaktspiezime1 TEXT(255) NOT NULL"
4362:       Komanda.ExecuteNonQuery()
4363:       Komanda.CommandText = "ALTER TABLE PLakts ADD COLUMN PLaktspiezime2 TEXT(255) NOT NULL"
4364:       Komanda.ExecuteNonQuery()
4365:       Komanda.CommandText = "ALTER TABLE PLakts ADD COLUMN PLaktspiezime3 TEXT(255) NOT NULL"
4366:       Komanda.ExecuteNonQuery()
4367:       Komanda.CommandText = "ALTER TABLE PLakts ADD COLUMN PLaktskomisijasdatums Date NOT NULL"
4368:       Komanda.ExecuteNonQuery()
4369:       Komanda.CommandText = "ALTER TABLE PLakts ADD COLUMN PLaktskomisijasdok TEXT(255) NOT NULL"
4370:       Komanda.ExecuteNonQuery()
4371:       Komanda.CommandText = "ALTER TABLE PLakts ADD COLUMN PLaktskomisija1 TEXT(255) NOT NULL"
4372:       Komanda.ExecuteNonQuery()
4373:       Komanda.CommandText = "ALTER TABLE PLakts ADD COLUMN PLaktskomisija2 TEXT(255) NOT NULL"
4374:       Komanda.ExecuteNonQuery()
4375:       Komanda.CommandText = "ALTER TABLE PLakts ADD COLUMN PLaktskomisija3 TEXT(255) NOT NULL"
4376:       Komanda.ExecuteNonQuery()
4377:       Komanda.CommandText = "ALTER TABLE PLakts ADD COLUMN PLaktskomisija4 TEXT(255) NOT NULL"
4378:       Komanda.ExecuteNonQuery()
4379:       DatuIevade.SetAtslega("versija", "147")
4380:       Komanda.CommandText = "COMMIT TRANSACTION"
4381:       Komanda.ExecuteNonQuery()
4382:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2010.3.147. versiju")
4383:   End If
4385:   If Val(DatuIegūšana.GetAtslega("versija")) = 147 Then
4386:       Komanda.CommandText = "BEGIN TRANSACTION"
4387:       Komanda.ExecuteNonQuery()
4388:       Komanda.CommandText = "CREATE TABLE AC (ACID COUNTER)"
4389:       Komanda.ExecuteNonQuery()
4390:       Komanda.CommandText = "CREATE UNIQUE INDEX ACIDIndex ON AC (ACID) WITH PRIMARY"
4391:       Komanda.ExecuteNonQuery()
4392:       Komanda.CommandText = "ALTER TABLE AC ADD COLUMN SDatums Date NOT NULL"
4393:       Komanda.ExecuteNonQuery()
4394:       Komanda.CommandText = "ALTER TABLE AC ADD COLUMN BDatums Date NOT NULL"
4395:       Komanda.ExecuteNonQuery()
4396:       Komanda.CommandText = "ALTER TABLE AC ADD COLUMN Numurs TEXT(255) NOT NULL"
4397:       Komanda.ExecuteNonQuery()
4398:       Komanda.CommandText = "ALTER TABLE AC ADD COLUMN PersonalID Integer NOT NULL"
4399:       Komanda.ExecuteNonQuery()
4400:       Komanda.CommandText = "ALTER TABLE AC ADD COLUMN Auto TEXT(255) NOT NULL"
4401:       Komanda.ExecuteNonQuery()
4402:       Komanda.CommandText = "ALTER TABLE AC ADD COLUMN AutoNr TEXT(255) NOT NULL"
4403:       Komanda.ExecuteNonQuery()
4404:       Komanda.CommandText = "ALTER TABLE AC ADD COLUMN Sakumskm CURRENCY NOT NULL"
4405:       Komanda.ExecuteNonQuery()
4406:       Komanda.CommandText = "ALTER TABLE AC ADD COLUMN Degviela TEXT(255) NOT NULL"
4407:       Komanda.ExecuteNonQuery()
4408:       Komanda.CommandText = "ALTER TABLE AC ADD COLUMN SDegviela CURRENCY NOT NULL"
4409:       Komanda.ExecuteNonQuery()
4410:       Komanda.CommandText = "ALTER TABLE AC ADD COLUMN BDegviela CURRENCY NOT NULL"
4411:       Komanda.ExecuteNonQuery()
4412:       Komanda.CommandText = "ALTER TABLE AC ADD COLUMN SanDegviela CURRENCY NOT NULL"
4413:       Komanda.ExecuteNonQuery()
4414:       Komanda.CommandText = "ALTER TABLE AC ADD COLUMN IzlDegviela CURRENCY NOT NULL"
4415:       Komanda.ExecuteNonQuery()
4416:       Komanda.CommandText = "ALTER TABLE AC ADD COLUMN Piezimes TEXT(255) NOT NULL"
4417:       Komanda.ExecuteNonQuery()
4418:       Komanda.CommandText = "CREATE TABLE ACdetala (ACdetalaID COUNTER)"
4419:       Komanda.ExecuteNonQuery()
4420:       Komanda.CommandText = "CREATE UNIQUE INDEX ACdetalaIDIndex ON ACdetala (ACdetalaID) WITH PRIMARY"
4421:       Komanda.ExecuteNonQuery()
4422:       Komanda.CommandText = "ALTER TABLE ACdetala ADD COLUMN ACID INTEGER NOT NULL"
4423:       Komanda.ExecuteNonQuery()
4424:       Komanda.CommandText = "ALTER TABLE ACdetala ADD COLUMN Datums Date NOT NULL"
4425:       Komanda.ExecuteNonQuery()
4426:       Komanda.CommandText = "ALTER TABLE ACdetala ADD COLUMN Marsruts TEXT(255) NOT NULL"
4427:       Komanda.ExecuteNonQuery()
4428:       Komanda.CommandText = "ALTER TABLE ACdetala ADD COLUMN Pamatojums TEXT(255) NOT NULL"
4429:       Komanda.ExecuteNonQuery()
4430:       Komanda.CommandText = "ALTER TABLE ACdetala ADD COLUMN Km CURRENCY NOT NULL"
4431:       Komanda.ExecuteNonQuery()
4432:       DatuIevade.SetAtslega("versija", "148")
4433:       Komanda.CommandText = "COMMIT TRANSACTION"
4434:       Komanda.ExecuteNonQuery()
4435:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2010.3.148. versiju")
4436:   End If
4437:   If Val(DatuIegūšana.GetAtslega("versija")) = 148 Then
4438:       Komanda.CommandText = "BEGIN TRANSACTION"
4439:       Komanda.ExecuteNonQuery()
4442:       DatuIevade.SetAtslega("versija", "149")
4443:       Komanda.CommandText = "COMMIT TRANSACTION"
4444:       Komanda.ExecuteNonQuery()
4445:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2011.1.149. versiju")
4446:   End If
4447:   If Val(DatuIegūšana.GetAtslega("versija")) = 149 Then
4448:       Komanda.CommandText = "BEGIN TRANSACTION"
4449:       Komanda.ExecuteNonQuery()
4452:       DatuIevade.SetAtslega("versija", "150")
4453:       Komanda.CommandText = "COMMIT TRANSACTION"
4454:       Komanda.ExecuteNonQuery()
4455:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2011.1.150. versiju")
4456:   End If
4457:   If Val(DatuIegūšana.GetAtslega("versija")) = 150 Then
4458:       Komanda.CommandText = "BEGIN TRANSACTION"
4459:       Komanda.ExecuteNonQuery()
4462:       DatuIevade.SetAtslega("versija", "151")
4463:       Komanda.CommandText = "COMMIT TRANSACTION"
4464:       Komanda.ExecuteNonQuery()
4465:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2011.1.151. versiju")
4466:   End If
4467:   If Val(DatuIegūšana.GetAtslega("versija")) = 151 Then
4468:       Komanda.CommandText = "BEGIN TRANSACTION"
4469:       Komanda.ExecuteNonQuery()
4470:       DatuIevade.SetAtslega("versija", "152")
4471:       Komanda.CommandText = "COMMIT TRANSACTION"
4472:       Komanda.ExecuteNonQuery()
4473:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2011.1.152. versiju")
4474:   End If
4480:   If Val(DatuIegūšana.GetAtslega("versija")) = 152 Then
4481:       Komanda.CommandText = "BEGIN TRANSACTION"
4482:       Komanda.ExecuteNonQuery()
4483:       DatuIevade.SetAtslega("versija", "153")
4484:       Komanda.CommandText = "COMMIT TRANSACTION"
4485:       Komanda.ExecuteNonQuery()
4486:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2011.2.153. versiju")
4487:   End If
4490:   If Val(DatuIegūšana.GetAtslega("versija")) = 153 Then
4491:       Komanda.CommandText = "BEGIN TRANSACTION"
4492:       Komanda.ExecuteNonQuery()
4493:       DatuIevade.SetAtslega("versija", "154")
4494:       Komanda.CommandText = "COMMIT TRANSACTION"
4495:       Komanda.ExecuteNonQuery()
4496:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2011.2.154. versiju")
4497:   End If
4498:   If Val(DatuIegūšana.GetAtslega("versija")) = 154 Then
4499:       Komanda.CommandText = "BEGIN TRANSACTION"
4500:       Komanda.ExecuteNonQuery()
4501:       Komanda.CommandText = "ALTER TABLE Nauda ADD COLUMN NosaukumsDaudz TEXT(255) NOT NULL"
4502:       Komanda.ExecuteNonQuery()
4503:       Komanda.CommandText = "ALTER TABLE Nauda ADD COLUMN SikaDaudz TEXT(255) NOT NULL"
4504:       Komanda.ExecuteNonQuery()
4505:       Komanda.CommandText = "UPDATE  Nauda SET NosaukumsDaudz = ' '"
4506:       Komanda.ExecuteNonQuery()
4507:       Komanda.CommandText = "UPDATE Nauda SET SikaDaudz = ' '"
4508:       Komanda.ExecuteNonQuery()
4509:       If CInt(Val(DatuIegūšana.GetAtslega("PVNLikmjuSkaits"))) = 0 Then
4510:           DatuIevade.SetAtslega("PVNLikmes1", "22")
4511:           DatuIevade.SetAtslega("PVNLikmes2", "21")
4512:           DatuIevade.SetAtslega("PVNLikmes3", "18")
4513:           DatuIevade.SetAtslega("PVNLikmes4", "14")
4514:           DatuIevade.SetAtslega("PVNLikmes5", "12")
4515:           DatuIevade.SetAtslega("PVNLikmes6", "10")
4516:           DatuIevade.SetAtslega("PVNLikmes7", "9")
4517:           DatuIevade.SetAtslega("PVNLikmes8", "5")
4518:           DatuIevade.SetAtslega("PVNLikmes9", "0")
4519:           DatuIevade.SetAtslega("PVNLikmjuSkaits", "9")
4520:       End If
4521:       DatuIevade.SetAtslega("versija", "156")
4522:       Komanda.CommandText = "COMMIT TRANSACTION"
4523:       Komanda.ExecuteNonQuery()
4524:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2011.3.156. versiju")
4525:   End If
4526:   If Val(DatuIegūšana.GetAtslega("versija")) = 156 Then
4527:       Komanda.CommandText = "BEGIN TRANSACTION"
4528:       Komanda.ExecuteNonQuery()
4529:       DatuIevade.SetAtslega("versija", "157")
4530:       Komanda.CommandText = "COMMIT TRANSACTION"
4531:       Komanda.ExecuteNonQuery()
4532:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2011.3.157. versiju")
4533:   End If
4534:   If Val(DatuIegūšana.GetAtslega("versija")) = 157 Then
4535:       Komanda.CommandText = "BEGIN TRANSACTION"
4536:       Komanda.ExecuteNonQuery()
4537:       DatuIevade.SetAtslega("versija", "158")
4538:       Komanda.CommandText = "COMMIT TRANSACTION"
4539:       Komanda.ExecuteNonQuery()
4540:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2011.3.158. versiju")
4541:   End If
4542:   If Val(DatuIegūšana.GetAtslega("versija")) = 158 Then
4543:       Komanda.CommandText = "BEGIN TRANSACTION"
4544:       Komanda.ExecuteNonQuery()
4545:       DatuIevade.SetAtslega("versija", "160")
4546:       Komanda.CommandText = "COMMIT TRANSACTION"
4547:       Komanda.ExecuteNonQuery()
4548:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2011.3.160. versiju")
4549:   End If
4550:   If Val(DatuIegūšana.GetAtslega("versija")) = 160 Then
4551:       Komanda.CommandText = "BEGIN TRANSACTION"
4552:       Komanda.ExecuteNonQuery()
4553:       DatuIevade.SetAtslega("versija", "161")
4554:       Komanda.CommandText = "COMMIT TRANSACTION"
4555:       Komanda.ExecuteNonQuery()
4556:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2012.1.161. versiju")
4557:   End If
4558:   If Val(DatuIegūšana.GetAtslega("versija")) = 161 Then
4559:       Komanda.CommandText = "BEGIN TRANSACTION"
4560:       Komanda.ExecuteNonQuery()
4561:       DatuIevade.SetAtslega("versija", "162")
4562:       Komanda.CommandText = "COMMIT TRANSACTION"
4563:       Komanda.ExecuteNonQuery()
4564:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2012.1.162. versiju")
4565:   End If
4570:   If Val(DatuIegūšana.GetAtslega("versija")) = 162 Then
4571:       Komanda.CommandText = "BEGIN TRANSACTION"
4572:       Komanda.ExecuteNonQuery()
4573:       Komanda.CommandText = "DELETE FROM ParskChild WHERE ParskID IN (SELECT ParskID FROM Parskats WHERE Parskveids = 2 And Parskatkods = 105)"
4574:       Komanda.ExecuteNonQuery()
4575:       Komanda.CommandText = "DELETE FROM Parskats WHERE Parskatkods = 105 AND Parskveids = 2"
4576:       Komanda.ExecuteNonQuery()
4577:       Komanda.CommandText = "DROP INDEX HronokontPaycode ON Hronokont"
4578:       Komanda.ExecuteNonQuery()
4579:       Komanda.CommandText = "DROP INDEX KPaycode ON Hronokont"
4580:       Komanda.ExecuteNonQuery()
4581:       Komanda.CommandText = "ALTER TABLE Hronokont DROP CONSTRAINT PaycodeHronokont"
4582:       Komanda.ExecuteNonQuery()
4583:       Komanda.CommandText = "ALTER TABLE Hronokont DROP CONSTRAINT PaycodeHronokont1"
4584:       Komanda.ExecuteNonQuery()
4585:       Komanda.CommandText = "ALTER TABLE Hronokont DROP COLUMN DPaycode"
4586:       Komanda.ExecuteNonQuery()
4587:       Komanda.CommandText = "ALTER TABLE Hronokont DROP COLUMN KPaycode"
4588:       Komanda.ExecuteNonQuery()
4589:       Komanda.CommandText = "DROP TABLE Paycode"
4591:       DatuIevade.SetAtslega("versija", "163")
4592:       Komanda.CommandText = "COMMIT TRANSACTION"
4593:       Komanda.ExecuteNonQuery()
4594:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2012.1.163. versiju")
4595:   End If
4596:   If Val(DatuIegūšana.GetAtslega("versija")) = 163 Then
4597:       Komanda.CommandText = "BEGIN TRANSACTION"
4598:       Komanda.ExecuteNonQuery()
4599:       DatuIevade.SetAtslega("versija", "170")
4600:       Komanda.CommandText = "COMMIT TRANSACTION"
4601:       Komanda.ExecuteNonQuery()
4602:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2012.1.170. versiju")
4603:   End If
4604:   If Val(DatuIegūšana.GetAtslega("versija")) = 170 Then
4605:       Komanda.CommandText = "BEGIN TRANSACTION"
4606:       Komanda.ExecuteNonQuery()
4607:       DatuIevade.SetAtslega("versija", "171")
4608:       Komanda.CommandText = "COMMIT TRANSACTION"
4609:       Komanda.ExecuteNonQuery()
4610:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2012.1.171. versiju")
4611:   End If
4612:   If Val(DatuIegūšana.GetAtslega("versija")) = 171 Then
4613:       Komanda.CommandText = "BEGIN TRANSACTION"
4614:       Komanda.ExecuteNonQuery()
4615:       DatuIevade.SetAtslega("BilancesValuta_1", "LVL")
4616:       Komanda.CommandText = "ALTER TABLE Parskchild DROP COLUMN Parskpaycode"
4617:       Komanda.ExecuteNonQuery()
4618:       DatuIevade.SetAtslega("versija", "172")
4619:       Komanda.CommandText = "COMMIT TRANSACTION"
4620:       Komanda.ExecuteNonQuery()
4621:       DatuIevade.AddSistemzurnals("Zalktis", "Bilances valūta: LVL")
4622:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2012.2.172. versiju")
4623:   End If
4630:   If Val(DatuIegūšana.GetAtslega("versija")) = 172 Then
4631:       Komanda.CommandText = "BEGIN TRANSACTION"
4632:       Komanda.ExecuteNonQuery()
4633:       DatuIevade.SetAtslega("frmavans-ceku-sakartosana", "0")
4634:       DatuIevade.SetAtslega("frmavansusaraksti-paradit-saraksta", "0")
4635:       DatuIevade.SetAtslega("frmkasesord-summas-izdruka", "0")
4636:       DatuIevade.SetAtslega("versija", "173")
4637:       Komanda.CommandText = "COMMIT TRANSACTION"
4638:       Komanda.ExecuteNonQuery()
4639:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2012.3.173. versiju")
4640:   End If
4650:   If Val(DatuIegūšana.GetAtslega("versija")) = 173 Then
4651:       Komanda.CommandText = "BEGIN TRANSACTION"
4652:       Komanda.ExecuteNonQuery()
4655:       DatuIevade.SetAtslega("versija", "174")
4656:       Komanda.CommandText = "COMMIT TRANSACTION"
4657:       Komanda.ExecuteNonQuery()
4658:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2012.3.174. versiju")
4659:   End If
4670:   If Val(DatuIegūšana.GetAtslega("versija")) = 174 Then
4671:       Komanda.CommandText = "BEGIN TRANSACTION"
4672:       Komanda.ExecuteNonQuery()
4673:       Komanda.CommandText = "ALTER TABLE Hronokont DROP COLUMN KDaudzums"
4674:       Komanda.ExecuteNonQuery()
4675:       DatuIevade.SetAtslega("versija", "175")
4676:       Komanda.CommandText = "COMMIT TRANSACTION"
4677:       Komanda.ExecuteNonQuery()
4678:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2013.1.175. versiju")
4679:   End If
4680:   If Val(DatuIegūšana.GetAtslega("versija")) = 175 Then
4681:       Komanda.CommandText = "BEGIN TRANSACTION"
4682:       Komanda.ExecuteNonQuery()
4685:       DatuIevade.SetAtslega("versija", "180")
4686:       Komanda.CommandText = "COMMIT TRANSACTION"
4687:       Komanda.ExecuteNonQuery()
4688:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2013.1.180. versiju")
4689:   End If
4690:   If Val(DatuIegūšana.GetAtslega("versija")) = 180 Then
4691:       Komanda.CommandText = "BEGIN TRANSACTION"
4692:       Komanda.ExecuteNonQuery()
4695:       DatuIevade.SetAtslega("versija", "181")
4696:       Komanda.CommandText = "COMMIT TRANSACTION"
4697:       Komanda.ExecuteNonQuery()
4698:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2013.1.181. versiju")
4699:   End If
4700:   If Val(DatuIegūšana.GetAtslega("versija")) = 181 Then
4701:       Komanda.CommandText = "BEGIN TRANSACTION"
4702:       Komanda.ExecuteNonQuery()
4705:       DatuIevade.SetAtslega("versija", "182")
4706:       Komanda.CommandText = "COMMIT TRANSACTION"
4707:       Komanda.ExecuteNonQuery()
4708:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2013.1.182. versiju")
4709:   End If
4710:   If Val(DatuIegūšana.GetAtslega("versija")) = 182 Then
4711:       Komanda.CommandText = "BEGIN TRANSACTION"
4712:       Komanda.ExecuteNonQuery()
4715:       DatuIevade.SetAtslega("versija", "184")
4716:       Komanda.CommandText = "COMMIT TRANSACTION"
4717:       Komanda.ExecuteNonQuery()
4718:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2013.1.184. versiju")
4719:   End If
4720:   If Val(DatuIegūšana.GetAtslega("versija")) = 184 Then
4721:       Komanda.CommandText = "BEGIN TRANSACTION"
4722:       Komanda.ExecuteNonQuery()
4725:       DatuIevade.SetAtslega("versija", "186")
4726:       Komanda.CommandText = "COMMIT TRANSACTION"
4727:       Komanda.ExecuteNonQuery()
4728:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2013.1.186. versiju")
4729:   End If
4730:   If Val(DatuIegūšana.GetAtslega("versija")) = 186 Then
4731:       Komanda.CommandText = "BEGIN TRANSACTION"
4732:       Komanda.ExecuteNonQuery()
4733:       Komanda.CommandText = "ALTER TABLE PersNotik ADD COLUMN PersNotikKods TEXT(10) NOT NULL"
4734:       Komanda.ExecuteNonQuery()
4735:       Komanda.CommandText = "UPDATE PersNotik SET PersNotikKods = Tips"
4736:       Komanda.ExecuteNonQuery()
4737:       Komanda.CommandText = "ALTER TABLE PersNotik DROP COLUMN Tips"
4738:       Komanda.ExecuteNonQuery()
4739:       Komanda.CommandText = "ALTER TABLE PersNotik ADD COLUMN ValstsKods TEXT(2) NOT NULL"
4740:       Komanda.ExecuteNonQuery()
4741:       Komanda.CommandText = "UPDATE PersNotik SET ValstsKods = ''"
4742:       Komanda.ExecuteNonQuery()
4743:       Komanda.CommandText = "ALTER TABLE PersNotik ADD COLUMN ProfKods TEXT(20) NOT NULL"
4744:       Komanda.ExecuteNonQuery()
4745:       Komanda.CommandText = "UPDATE PersNotik SET ProfKods = ''"
4746:       Komanda.ExecuteNonQuery()
4747:       DatuIevade.SetAtslega("versija", "187")
4748:       Komanda.CommandText = "COMMIT TRANSACTION"
4749:       Komanda.ExecuteNonQuery()
4750:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2013.1.187. versiju")
4751:   End If
4752:   If Val(DatuIegūšana.GetAtslega("versija")) = 187 Then
4753:       Komanda.CommandText = "BEGIN TRANSACTION"
4754:       Komanda.ExecuteNonQuery()
4755:       DatuIevade.SetAtslega("versija", "188")
4756:       Komanda.CommandText = "COMMIT TRANSACTION"
4757:       Komanda.ExecuteNonQuery()
4758:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2013.1.188. versiju")
4759:   End If
4760:   If Val(DatuIegūšana.GetAtslega("versija")) = 188 Then
4761:       Komanda.CommandText = "BEGIN TRANSACTION"
4762:       Komanda.ExecuteNonQuery()
4763:       DatuIevade.SetAtslega("DB_ID", Guid.NewGuid().ToString())
4764:       DatuIevade.SetAtslega("versija", "190")
4765:       Komanda.CommandText = "COMMIT TRANSACTION"
4766:       Komanda.ExecuteNonQuery()
4767:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2013.2.190. versiju")
4768:       DatuIevade.AddSistemzurnals("Zalktis", "DB ID: " & DatuIegūšana.GetAtslega("DB_ID"))
4769:   End If
4770:   If Val(DatuIegūšana.GetAtslega("versija")) = 190 Then
4772:       Komanda.CommandText = "BEGIN TRANSACTION"
4773:       Komanda.ExecuteNonQuery()
4774:       DatuIevade.SetAtslega("versija", "192")
4775:       Komanda.CommandText = "COMMIT TRANSACTION"
4776:       Komanda.ExecuteNonQuery()
4777:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2013.2.192. versiju")
4778:   End If
4779:   If Val(DatuIegūšana.GetAtslega("versija")) = 192 Then
4780:       Komanda.CommandText = "BEGIN TRANSACTION"
4781:       Komanda.ExecuteNonQuery()
4782:       DatuIevade.SetAtslega("versija", "194")
4783:       Komanda.CommandText = "COMMIT TRANSACTION"
4784:       Komanda.ExecuteNonQuery()
4785:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2013.2.194. versiju")
4786:   End If
4787:   If Val(DatuIegūšana.GetAtslega("versija")) = 194 Then
4788:       System.IO.File.Delete(FailuSistēma.DatubazeMape() & "\Zalktis.log")
4789:       Komanda.CommandText = "BEGIN TRANSACTION"
4790:       Komanda.ExecuteNonQuery()
4791:       Komanda.CommandText = "CREATE TABLE PreceCena (PreceCenaID COUNTER)"
4792:       Komanda.ExecuteNonQuery()
4793:       Komanda.CommandText = "CREATE UNIQUE INDEX PreceCenaIDIndex ON PreceCena (PreceCenaID) WITH PRIMARY"
4794:       Komanda.ExecuteNonQuery()
4795:       Komanda.CommandText = "ALTER TABLE PreceCena ADD COLUMN PreceSarakstsID Integer NOT NULL"
4796:       Komanda.ExecuteNonQuery()
4797:       Komanda.CommandText = "ALTER TABLE PreceCena ADD COLUMN ValutaKods TEXT(3) NOT NULL"
4798:       Komanda.ExecuteNonQuery()
4799:       Komanda.CommandText = "ALTER TABLE PreceCena ADD COLUMN Cena_iep CURRENCY NOT NULL"
4800:       Komanda.ExecuteNonQuery()
4801:       Komanda.CommandText = "ALTER TABLE PreceCena ADD COLUMN Cena_pard CURRENCY NOT NULL"
4802:       Komanda.ExecuteNonQuery()
4803:       Komanda.CommandText = "ALTER TABLE PreceCena ADD COLUMN Cena_1 CURRENCY NOT NULL"
4804:       Komanda.ExecuteNonQuery()
4805:       Komanda.CommandText = "ALTER TABLE PreceCena ADD COLUMN Cena_2 CURRENCY NOT NULL"
4806:       Komanda.ExecuteNonQuery()
4807:       Komanda.CommandText = "ALTER TABLE PreceCena ADD COLUMN Cena_3 CURRENCY NOT NULL"
4808:       Komanda.ExecuteNonQuery()
4809:       Komanda.CommandText = "INSERT INTO PreceCena (PreceSarakstsID, ValutaKods, Cena_iep, Cena_pard, Cena_1, Cena_2, Cena_3)  SELECT ID, 'LVL' AS ValutaKods, Cena_iep, Cena_pard, Cena_1, Cena_2, Cena_3  FROM Prece"
4810:       Komanda.ExecuteNonQuery()
4811:       Komanda.CommandText = "ALTER TABLE Prece DROP COLUMN Cena_iep"
4812:       Komanda.ExecuteNonQuery()
4813:       Komanda.CommandText = "ALTER TABLE Prece DROP COLUMN Cena_pard"
4814:       Komanda.ExecuteNonQuery()
4815:       Komanda.CommandText = "ALTER TABLE Prece DROP COLUMN Cena_1"
4816:       Komanda.ExecuteNonQuery()
4817:       Komanda.CommandText = "ALTER TABLE Prece DROP COLUMN Cena_2"
4818:       Komanda.ExecuteNonQuery()
4819:       Komanda.CommandText = "ALTER TABLE Prece DROP COLUMN Cena_3"
4820:       Komanda.ExecuteNonQuery()
4821:       Komanda.CommandText = "ALTER TABLE Prece DROP COLUMN Min_pz"
4822:       Komanda.ExecuteNonQuery()
4823:       Komanda.CommandText = "ALTER TABLE Prece DROP COLUMN Min_nol"
4824:       Komanda.ExecuteNonQuery()
4825:       DatuIevade.SetAtslega("Epasts-pavadvestule-teksts", "Labdien!" & vbCrLf & vbCrLf & "Pielikumā nosūtām Jums rēķinu.")
4826:       DatuIevade.SetAtslega("versija", "196")
4827:       Komanda.CommandText = "COMMIT TRANSACTION"
4828:       Komanda.ExecuteNonQuery()
4829:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2013.2.196. versiju")
4830:   End If
4832:   If Val(DatuIegūšana.GetAtslega("versija")) = 196 Then
4833:       Komanda.CommandText = "BEGIN TRANSACTION"
4834:       Komanda.ExecuteNonQuery()
4835:       DatuIevade.SetAtslega("versija", "197")
4836:       Komanda.CommandText = "COMMIT TRANSACTION"
4837:       Komanda.ExecuteNonQuery()
4838:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2013.2.197. versiju")
4839:   End If
4840:   If Val(DatuIegūšana.GetAtslega("versija")) = 197 Then
4841:       Komanda.CommandText = "BEGIN TRANSACTION"
4842:       Komanda.ExecuteNonQuery()
4843:       DatuIevade.SetAtslega("versija", "198")
4844:       Komanda.CommandText = "COMMIT TRANSACTION"
4845:       Komanda.ExecuteNonQuery()
4846:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2013.2.198. versiju")
4847:   End If
4850:   If Val(DatuIegūšana.GetAtslega("versija")) = 198 Then
4851:       Komanda.CommandText = "BEGIN TRANSACTION"
4852:       Komanda.ExecuteNonQuery()
4853:       DatuIevade.SetAtslega("versija", "200")
4854:       Komanda.CommandText = "COMMIT TRANSACTION"
4855:       Komanda.ExecuteNonQuery()
4856:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2013.3.200. versiju")
4857:   End If
4858:   If Val(DatuIegūšana.GetAtslega("versija")) = 200 Then
4859:       Komanda.CommandText = "BEGIN TRANSACTION"
4860:       Komanda.ExecuteNonQuery()
4861:       DatuIevade.SetAtslega("versija", "202")
4862:       Komanda.CommandText = "COMMIT TRANSACTION"
4863:       Komanda.ExecuteNonQuery()
4864:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2013.3.202. versiju")
4865:   End If
4868:   If Val(DatuIegūšana.GetAtslega("versija")) = 202 Then
4869:       Komanda.CommandText = "BEGIN TRANSACTION"
4870:       Komanda.ExecuteNonQuery()
4871:       DatuIevade.SetAtslega("versija", "204")
4872:       Komanda.CommandText = "COMMIT TRANSACTION"
4873:       Komanda.ExecuteNonQuery()
4874:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2013.3.204. versiju")
4875:   End If
4877:   If Val(DatuIegūšana.GetAtslega("versija")) = 204 Then
4878:       Komanda.CommandText = "BEGIN TRANSACTION"
4879:       Komanda.ExecuteNonQuery()
4880:       DatuIevade.SetAtslega("versija", "206")
4881:       Komanda.CommandText = "COMMIT TRANSACTION"
4882:       Komanda.ExecuteNonQuery()
4883:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2013.3.206. versiju")
4884:   End If
4885:   If Val(DatuIegūšana.GetAtslega("versija")) = 206 Then
4886:       Komanda.CommandText = "BEGIN TRANSACTION"
4887:       Komanda.ExecuteNonQuery()
4888:       Komanda.CommandText = "INSERT INTO PreceCena ( PreceSarakstsID, ValutaKods, Cena_iep, Cena_pard, Cena_1, Cena_2, Cena_3 ) SELECT PreceSarakstsID, 'EUR' AS ValutaKods, ROUND(Cena_iep/0.702804,4) AS Cena_0,  ROUND(Cena_pard/0.702804,4) AS Cena_00, ROUND(Cena_1/0.702804,4) AS Cena_11, ROUND(Cena_2/0.702804,4) AS Cena_22,  ROUND(Cena_3/0.702804,4) AS Cena_33 FROM PreceCena  WHERE Valutakods='LVL' AND PreceSarakstsID NOT IN (SELECT PreceSarakstsID FROM PreceCena WHERE ValutaKods = 'EUR')"
4889:       Komanda.ExecuteNonQuery()
4890:       DatuIevade.SetAtslega("versija", "208")
4891:       Komanda.CommandText = "COMMIT TRANSACTION"
4892:       Komanda.ExecuteNonQuery()
4893:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2013.3.208. versiju")
4894:   End If
4895:   If Val(DatuIegūšana.GetAtslega("versija")) = 208 Then
4896:       Komanda.CommandText = "BEGIN TRANSACTION"
4897:       Komanda.ExecuteNonQuery()
4898:       DatuIevade.SetAtslega("versija", "210")
4899:       Komanda.CommandText = "COMMIT TRANSACTION"
4900:       Komanda.ExecuteNonQuery()
4901:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2013.3.210. versiju")
4902:   End If
4903:   If Val(DatuIegūšana.GetAtslega("versija")) = 210 Then
4904:       Komanda.CommandText = "BEGIN TRANSACTION"
4905:       Komanda.ExecuteNonQuery()
4906:       Komanda.CommandText = "CREATE TABLE Projekts (ProjektsID COUNTER)"
4907:       Komanda.ExecuteNonQuery()
4908:       Komanda.CommandText = "CREATE UNIQUE INDEX ProjektsIDIndex ON Projekts (ProjektsID) WITH PRIMARY"
4909:       Komanda.ExecuteNonQuery()
4910:       Komanda.CommandText = "ALTER TABLE Projekts ADD COLUMN Kods TEXT(255) NOT NULL"
4911:       Komanda.ExecuteNonQuery()
4912:       Komanda.CommandText = "ALTER TABLE Projekts ADD COLUMN Nosaukums TEXT(255) NOT NULL"
4913:       Komanda.ExecuteNonQuery()
4914:       Komanda.CommandText = "ALTER TABLE Projekts ADD COLUMN Piezimes TEXT(255) NOT NULL"
4915:       Komanda.ExecuteNonQuery()
4916:       Komanda.CommandText = "ALTER Table Hrono ADD COLUMN ProjektsID Integer NOT NULL"
4917:       Komanda.ExecuteNonQuery()
4918:       Komanda.CommandText = "UPDATE Hrono SET ProjektsID=-1"
4919:       Komanda.ExecuteNonQuery()
4920:       DatuIevade.SetAtslega("versija", "211")
4921:       Komanda.CommandText = "COMMIT TRANSACTION"
4922:       Komanda.ExecuteNonQuery()
4923:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2014.1.211. versiju")
4924:   End If
4925:   If Val(DatuIegūšana.GetAtslega("versija")) = 211 Then
4926:       Komanda.CommandText = "BEGIN TRANSACTION"
4927:       Komanda.ExecuteNonQuery()
4928:       DatuIevade.SetAtslega("versija", "212")
4929:       Komanda.CommandText = "COMMIT TRANSACTION"
4930:       Komanda.ExecuteNonQuery()
4931:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2014.1.212. versiju")
4932:   End If
4933:   If Val(DatuIegūšana.GetAtslega("versija")) = 212 Then
4934:       Komanda.CommandText = "BEGIN TRANSACTION"
4935:       Komanda.ExecuteNonQuery()
4936:       DatuIevade.SetAtslega("versija", "214")
4937:       Komanda.CommandText = "COMMIT TRANSACTION"
4938:       Komanda.ExecuteNonQuery()
4939:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2014.1.214. versiju")
4940:   End If
4941:   If Val(DatuIegūšana.GetAtslega("versija")) = 214 Then
4942:       Komanda.CommandText = "BEGIN TRANSACTION"
4943:       Komanda.ExecuteNonQuery()
4944:       DatuIevade.SetAtslega("versija", "215")
4945:       Komanda.CommandText = "COMMIT TRANSACTION"
4946:       Komanda.ExecuteNonQuery()
4947:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2014.2.215. versiju")
4948:   End If
4949:   If Val(DatuIegūšana.GetAtslega("versija")) = 215 Then
4950:       Komanda.CommandText = "BEGIN TRANSACTION"
4951:       Komanda.ExecuteNonQuery()
4952:       DatuIevade.SetAtslega("versija", "216")
4953:       Komanda.CommandText = "COMMIT TRANSACTION"
4954:       Komanda.ExecuteNonQuery()
4955:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2014.2.216. versiju")
4956:   End If
4957:   If Val(DatuIegūšana.GetAtslega("versija")) = 216 Then
4958:       Komanda.CommandText = "BEGIN TRANSACTION"
4959:       Komanda.ExecuteNonQuery()
4960:       Komanda.CommandText = "ALTER Table Account ADD COLUMN KontsSlegums Integer NOT NULL"
4961:       Komanda.ExecuteNonQuery()
4962:       Komanda.CommandText = "ALTER Table Account ADD COLUMN KontsTips Integer NOT NULL"
4963:       Komanda.ExecuteNonQuery()
4964:       Komanda.CommandText = "UPDATE Account SET KontsSlegums=1, KontsTips=1"
4965:       Komanda.ExecuteNonQuery()
4966:       DatuIevade.SetAtslega("versija", "217")
4967:       Komanda.CommandText = "COMMIT TRANSACTION"
4968:       Komanda.ExecuteNonQuery()
4969:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2014.3.217. versiju")
4970:   End If
4971:   If Val(DatuIegūšana.GetAtslega("versija")) = 217 Then
4972:       Komanda.CommandText = "BEGIN TRANSACTION"
4973:       Komanda.ExecuteNonQuery()
4974:       DatuIevade.SetAtslega("versija", "218")
4975:       Komanda.CommandText = "COMMIT TRANSACTION"
4976:       Komanda.ExecuteNonQuery()
4977:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2014.3.218. versiju")
4978:   End If
4979:   If Val(DatuIegūšana.GetAtslega("versija")) = 218 Then
4980:       Komanda.CommandText = "BEGIN TRANSACTION"
4981:       Komanda.ExecuteNonQuery()
4982:       DatuIevade.SetAtslega("versija", "219")
4983:       Komanda.CommandText = "COMMIT TRANSACTION"
4984:       Komanda.ExecuteNonQuery()
4985:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2015.1.219. versiju")
4986:   End If
4987:   If Val(DatuIegūšana.GetAtslega("versija")) = 219 Then
4988:       Komanda.CommandText = "BEGIN TRANSACTION"
4989:       Komanda.ExecuteNonQuery()
4990:       DatuIevade.SetAtslega("versija", "220")
4991:       Komanda.CommandText = "COMMIT TRANSACTION"
4992:       Komanda.ExecuteNonQuery()
4993:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2015.1.220. versiju")
4994:   End If
4995:   If Val(DatuIegūšana.GetAtslega("versija")) = 220 Then
4996:       Komanda.CommandText = "BEGIN TRANSACTION"
4997:       Komanda.ExecuteNonQuery()
4998:       DatuIevade.SetAtslega("versija", "222")
4999:       Komanda.CommandText = "COMMIT TRANSACTION"
5000:       Komanda.ExecuteNonQuery()
5001:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2015.1.222. versiju")
5002:   End If
5003:   If Val(DatuIegūšana.GetAtslega("versija")) = 222 Then
5004:       Komanda.CommandText = "BEGIN TRANSACTION"
5005:       Komanda.ExecuteNonQuery()
5006:       DatuIevade.SetAtslega("versija", "224")
5007:       Komanda.CommandText = "COMMIT TRANSACTION"
5008:       Komanda.ExecuteNonQuery()
5009:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2015.1.224. versiju")
5010:   End If
5011:   If Val(DatuIegūšana.GetAtslega("versija")) = 224 Then
5012:       Komanda.CommandText = "BEGIN TRANSACTION"
5013:       Komanda.ExecuteNonQuery()
5014:       DatuIevade.SetAtslega("versija", "226")
5015:       Komanda.CommandText = "COMMIT TRANSACTION"
5016:       Komanda.ExecuteNonQuery()
5017:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2015.1.226. versiju")
5018:   End If
5020:   If Val(DatuIegūšana.GetAtslega("versija")) = 226 Then
5021:       Komanda.CommandText = "BEGIN TRANSACTION"
5022:       Komanda.ExecuteNonQuery()
5023:       DatuIevade.SetAtslega("versija", "227")
5024:       Komanda.CommandText = "COMMIT TRANSACTION"
5025:       Komanda.ExecuteNonQuery()
5026:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2015.1.227. versiju")
5027:   End If
5028:   If Val(DatuIegūšana.GetAtslega("versija")) = 227 Then
5029:       Komanda.CommandText = "BEGIN TRANSACTION"
5030:       Komanda.ExecuteNonQuery()
5031:       Komanda.CommandText = "ALTER TABLE Hrono DROP COLUMN DokTipsEDS"
5032:       Komanda.ExecuteNonQuery()
5033:       DatuIevade.SetAtslega("versija", "228")
5034:       Komanda.CommandText = "COMMIT TRANSACTION"
5035:       Komanda.ExecuteNonQuery()
5036:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2015.2.228. versiju")
5037:   End If
5038:   If Val(DatuIegūšana.GetAtslega("versija")) = 228 Then
5039:       Komanda.CommandText = "BEGIN TRANSACTION"
5040:       Komanda.ExecuteNonQuery()
5041:       Komanda.CommandText = "UPDATE Hronokont SET PVN=Text WHERE Tips = 3 AND HronoID IN (SELECT HronoID FROM Hrono WHERE Tips=17)"
5042:       Komanda.ExecuteNonQuery()
5043:       DatuIevade.SetAtslega("versija", "230")
5044:       Komanda.CommandText = "COMMIT TRANSACTION"
5045:       Komanda.ExecuteNonQuery()
5046:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2015.2.230. versiju")
5047:   End If
5048:   If Val(DatuIegūšana.GetAtslega("versija")) = 230 Then
5049:       Komanda.CommandText = "BEGIN TRANSACTION"
5050:       Komanda.ExecuteNonQuery()
5053:       DatuIevade.SetAtslega("versija", "231")
5054:       Komanda.CommandText = "COMMIT TRANSACTION"
5055:       Komanda.ExecuteNonQuery()
5056:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2015.2.231. versiju")
5057:   End If
5058:   If Val(DatuIegūšana.GetAtslega("versija")) = 231 Then
5059:       Komanda.CommandText = "BEGIN TRANSACTION"
5060:       Komanda.ExecuteNonQuery()
5063:       DatuIevade.SetAtslega("versija", "232")
5064:       Komanda.CommandText = "COMMIT TRANSACTION"
5065:       Komanda.ExecuteNonQuery()
5066:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2015.3.232. versiju")
5067:   End If
5068:   If Val(DatuIegūšana.GetAtslega("versija")) = 232 Then
5069:       Komanda.CommandText = "BEGIN TRANSACTION"
5070:       Komanda.ExecuteNonQuery()
5073:       DatuIevade.SetAtslega("versija", "233")
5074:       Komanda.CommandText = "COMMIT TRANSACTION"
5075:       Komanda.ExecuteNonQuery()
5076:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2016.1.233. versiju")
5077:   End If
5078:   If Val(DatuIegūšana.GetAtslega("versija")) = 233 Then
5079:       Komanda.CommandText = "BEGIN TRANSACTION"
5080:       Komanda.ExecuteNonQuery()
5083:       DatuIevade.SetAtslega("versija", "234")
5084:       Komanda.CommandText = "COMMIT TRANSACTION"
5085:       Komanda.ExecuteNonQuery()
5086:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2016.1.234. versiju")
5087:   End If
5088:   If Val(DatuIegūšana.GetAtslega("versija")) = 234 Then
5089:       Komanda.CommandText = "BEGIN TRANSACTION"
5090:       Komanda.ExecuteNonQuery()
5091:       DatuIevade.SetAtslega("versija", "236")
5092:       Komanda.CommandText = "COMMIT TRANSACTION"
5093:       Komanda.ExecuteNonQuery()
5094:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2016.1.236. versiju")
5095:   End If
5096:   If Val(DatuIegūšana.GetAtslega("versija")) = 236 Then
5097:       Komanda.CommandText = "BEGIN TRANSACTION"
5098:       Komanda.ExecuteNonQuery()
5099:       DatuIevade.SetAtslega("versija", "237")
5100:       Komanda.CommandText = "COMMIT TRANSACTION"
5101:       Komanda.ExecuteNonQuery()
5102:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2016.1.237. versiju")
5103:   End If
5105:   If Val(DatuIegūšana.GetAtslega("versija")) = 237 Then
5106:       Komanda.CommandText = "BEGIN TRANSACTION"
5107:       Komanda.ExecuteNonQuery()
5108:       DatuIevade.SetAtslega("versija", "238")
5109:       Komanda.CommandText = "COMMIT TRANSACTION"
5110:       Komanda.ExecuteNonQuery()
5111:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2016.1.238. versiju")
5112:   End If
5115:   If Val(DatuIegūšana.GetAtslega("versija")) = 238 Then
5116:       Komanda.CommandText = "BEGIN TRANSACTION"
5117:       Komanda.ExecuteNonQuery()
5118:       DatuIevade.SetAtslega("versija", "240")
5119:       Komanda.CommandText = "COMMIT TRANSACTION"
5120:       Komanda.ExecuteNonQuery()
5121:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2016.1.240. versiju")
5122:   End If
5123:   If Val(DatuIegūšana.GetAtslega("versija")) = 240 Then
5124:       Komanda.CommandText = "BEGIN TRANSACTION"
5125:       Komanda.ExecuteNonQuery()
5126:       DatuIevade.SetAtslega("versija", "242")
5127:       Komanda.CommandText = "COMMIT TRANSACTION"
5128:       Komanda.ExecuteNonQuery()
5129:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2016.1.242. versiju")
5130:   End If
5131:   If Val(DatuIegūšana.GetAtslega("versija")) = 242 Then
5132:       Komanda.CommandText = "BEGIN TRANSACTION"
5133:       Komanda.ExecuteNonQuery()
5134:       DatuIevade.SetAtslega("ppr-datums", "{Datums}")
5135:       DatuIevade.SetAtslega("versija", "243")
5136:       Komanda.CommandText = "COMMIT TRANSACTION"
5137:       Komanda.ExecuteNonQuery()
5138:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2016.2.243. versiju")
5139:   End If
5141:   If Val(DatuIegūšana.GetAtslega("versija")) = 243 Then
5142:       Komanda.CommandText = "BEGIN TRANSACTION"
5143:       Komanda.ExecuteNonQuery()
5145:       DatuIevade.SetAtslega("versija", "244")
5146:       Komanda.CommandText = "COMMIT TRANSACTION"
5147:       Komanda.ExecuteNonQuery()
5148:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2016.2.244. versiju")
5149:   End If
5150:   If Val(DatuIegūšana.GetAtslega("versija")) = 244 Then
5151:       Komanda.CommandText = "BEGIN TRANSACTION"
5152:       Komanda.ExecuteNonQuery()
5153:       DatuIevade.SetAtslega("versija", "246")
5154:       Komanda.CommandText = "COMMIT TRANSACTION"
5155:       Komanda.ExecuteNonQuery()
5156:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2016.2.246. versiju")
5157:   End If
5158:   If Val(DatuIegūšana.GetAtslega("versija")) = 246 Then
5159:       Komanda.CommandText = "BEGIN TRANSACTION"
5160:       Komanda.ExecuteNonQuery()
5161:       DatuIevade.SetAtslega("versija", "248")
5162:       Komanda.CommandText = "COMMIT TRANSACTION"
5163:       Komanda.ExecuteNonQuery()
5164:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2016.2.248. versiju")
5165:   End If
5166:   If Val(DatuIegūšana.GetAtslega("versija")) = 248 Then
5167:       Komanda.CommandText = "BEGIN TRANSACTION"
5168:       Komanda.ExecuteNonQuery()
5169:       System.IO.File.Delete(FailuSistēma.DatubazeMape() & "\Log.vdb5")
5170:       DatuIevade.SetAtslega("versija", "249")
5171:       Komanda.CommandText = "COMMIT TRANSACTION"
5172:       Komanda.ExecuteNonQuery()
5173:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2016.2.249. versiju")
5174:   End If
5176:   If Val(DatuIegūšana.GetAtslega("versija")) = 249 Then
5177:       Komanda.CommandText = "BEGIN TRANSACTION"
5178:       Komanda.ExecuteNonQuery()
5180:       DatuIevade.SetAtslega("versija", "250")
5181:       Komanda.CommandText = "COMMIT TRANSACTION"
5182:       Komanda.ExecuteNonQuery()
5183:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2016.2.250. versiju")
5184:   End If
5185:   If Val(DatuIegūšana.GetAtslega("versija")) = 250 Then
5186:       Komanda.CommandText = "BEGIN TRANSACTION"
5187:       Komanda.ExecuteNonQuery()
5188:       DatuIevade.SetAtslega("versija", "252")
5189:       Komanda.CommandText = "COMMIT TRANSACTION"
5190:       Komanda.ExecuteNonQuery()
5191:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2016.2.252. versiju")
5192:   End If
5193:   If Val(DatuIegūšana.GetAtslega("versija")) = 252 Then
5194:       Komanda.CommandText = "BEGIN TRANSACTION"
5195:       Komanda.ExecuteNonQuery()
5196:       DatuIevade.SetAtslega("versija", "253")
5197:       Komanda.CommandText = "COMMIT TRANSACTION"
5198:       Komanda.ExecuteNonQuery()
5199:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2016.3.253. versiju")
5200:   End If
5201:   If Val(DatuIegūšana.GetAtslega("versija")) = 253 Then
5202:       Komanda.CommandText = "BEGIN TRANSACTION"
5203:       Komanda.ExecuteNonQuery()
5204:       Komanda.CommandText = "CREATE TABLE EPastsZurnals (EPastsZurnalsID COUNTER)"
5205:       Komanda.ExecuteNonQuery()
5206:       Komanda.CommandText = "CREATE UNIQUE INDEX EPastsZurnalsIDIndex ON EPastsZurnals (EPastsZurnalsID) WITH PRIMARY"
5207:       Komanda.ExecuteNonQuery()
5208:       Komanda.CommandText = "ALTER TABLE EPastsZurnals ADD COLUMN Datums Date NOT NULL"
5209:       Komanda.ExecuteNonQuery()
5210:       Komanda.CommandText = "ALTER TABLE EPastsZurnals ADD COLUMN PersonalID Integer NOT NULL"
5211:       Komanda.ExecuteNonQuery()
5212:       Komanda.CommandText = "ALTER TABLE EPastsZurnals ADD COLUMN EPastsAdrese TEXT(255) NOT NULL"
5213:       Komanda.ExecuteNonQuery()
5214:       Komanda.CommandText = "ALTER TABLE EPastsZurnals ADD COLUMN Dokuments LONGTEXT NOT NULL"
5215:       Komanda.ExecuteNonQuery()
5216:       Komanda.CommandText = " ALTER TABLE EPastsZurnals ADD COLUMN HronoID Integer NOT NULL"
5217:       Komanda.ExecuteNonQuery()
5218:       DatuIevade.SetAtslega("versija", "254")
5219:       Komanda.CommandText = "COMMIT TRANSACTION"
5220:       Komanda.ExecuteNonQuery()
5221:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2016.3.254. versiju")
5222:   End If
5223:   If Val(DatuIegūšana.GetAtslega("versija")) = 254 Then
5224:       Komanda.CommandText = "BEGIN TRANSACTION"
5225:       Komanda.ExecuteNonQuery()
5226:       Komanda.CommandText = "ALTER TABLE Personal ADD COLUMN IlnNr TEXT(50) NOT NULL"
5227:       Komanda.ExecuteNonQuery()
5228:       DatuIevade.SetAtslega("versija", "255")
5229:       Komanda.CommandText = "COMMIT TRANSACTION"
5230:       Komanda.ExecuteNonQuery()
5231:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2017.1.255. versiju")
5232:   End If
5233:   If Val(DatuIegūšana.GetAtslega("versija")) = 255 Then
5234:       Komanda.CommandText = "BEGIN TRANSACTION"
5235:       Komanda.ExecuteNonQuery()
5236:       DatuIevade.SetAtslega("versija", "256")
5237:       Komanda.CommandText = "COMMIT TRANSACTION"
5238:       Komanda.ExecuteNonQuery()
5239:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2017.1.256. versiju")
5240:   End If
5252:   If Val(DatuIegūšana.GetAtslega("versija")) = 256 Then
5253:       Komanda.CommandText = "BEGIN TRANSACTION"
5254:       Komanda.ExecuteNonQuery()
5255:       DatuIevade.SetAtslega("versija", "258")
5256:       Komanda.CommandText = "COMMIT TRANSACTION"
5257:       Komanda.ExecuteNonQuery()
5258:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2017.1.258. versiju")
5259:   End If
5262:   If Val(DatuIegūšana.GetAtslega("versija")) = 258 Then
5263:       Komanda.CommandText = "BEGIN TRANSACTION"
5264:       Komanda.ExecuteNonQuery()
5265:       DatuIevade.SetAtslega("versija", "259")
5266:       Komanda.CommandText = "COMMIT TRANSACTION"
5267:       Komanda.ExecuteNonQuery()
5268:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2017.1.259. versiju")
5269:   End If
5270:   If Val(DatuIegūšana.GetAtslega("versija")) = 259 Then
5271:       Komanda.CommandText = "BEGIN TRANSACTION"
5272:       Komanda.ExecuteNonQuery()
5273:       DatuIevade.SetAtslega("versija", "260")
5274:       Komanda.CommandText = "COMMIT TRANSACTION"
5275:       Komanda.ExecuteNonQuery()
5276:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2017.1.260. versiju")
5277:   End If
5278:   If Val(DatuIegūšana.GetAtslega("versija")) = 260 Then
5279:       Komanda.CommandText = "BEGIN TRANSACTION"
5280:       Komanda.ExecuteNonQuery()
5281:       DatuIevade.SetAtslega("versija", "262")
5282:       Komanda.CommandText = "COMMIT TRANSACTION"
5283:       Komanda.ExecuteNonQuery()
5284:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2017.2.262. versiju")
5285:   End If
5288:   If Val(DatuIegūšana.GetAtslega("versija")) = 262 Then
5289:       Komanda.CommandText = "BEGIN TRANSACTION"
5290:       Komanda.ExecuteNonQuery()
5291:       DatuIevade.SetAtslega("versija", "264")
5292:       Komanda.CommandText = "COMMIT TRANSACTION"
5293:       Komanda.ExecuteNonQuery()
5294:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2017.2.264. versiju")
5295:   End If
5296:   If Val(DatuIegūšana.GetAtslega("versija")) = 264 Then
5297:       Komanda.CommandText = "BEGIN TRANSACTION"
5298:       Komanda.ExecuteNonQuery()
5299:       DatuIevade.SetAtslega("versija", "265")
5300:       Komanda.CommandText = "COMMIT TRANSACTION"
5301:       Komanda.ExecuteNonQuery()
5302:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2017.2.265. versiju")
5303:   End If
5305:   If Val(DatuIegūšana.GetAtslega("versija")) = 265 Then
5306:       Komanda.CommandText = "BEGIN TRANSACTION"
5307:       Komanda.ExecuteNonQuery()
5308:       DatuIevade.SetAtslega("versija", "266")
5309:       Komanda.CommandText = "COMMIT TRANSACTION"
5310:       Komanda.ExecuteNonQuery()
5311:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2017.2.266. versiju")
5312:   End If
5313:   If Val(DatuIegūšana.GetAtslega("versija")) = 266 Then
5314:       Komanda.CommandText = "BEGIN TRANSACTION"
5315:       Komanda.ExecuteNonQuery()
5316:       Komanda.CommandText = "ALTER TABLE PZrekviziti ADD COLUMN BankaRekvizitiVariants Integer NOT NULL"
5317:       Komanda.ExecuteNonQuery()
5318:       Komanda.CommandText = "UPDATE PZrekviziti SET BankaRekvizitiVariants = 0"
5319:       Komanda.ExecuteNonQuery()
5320:       DatuIevade.SetAtslega("versija", "268")
5321:       Komanda.CommandText = "COMMIT TRANSACTION"
5322:       Komanda.ExecuteNonQuery()
5323:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2017.3.268. versiju")
5324:   End If
5325:   If Val(DatuIegūšana.GetAtslega("versija")) = 268 Then
5326:       Komanda.CommandText = "BEGIN TRANSACTION"
5327:       Komanda.ExecuteNonQuery()
5328:       Komanda.CommandText = "UPDATE PZrekviziti SET BankaRekvizitiVariants = 1 Where BankaRekvizitiVariants = 0"
5329:       Komanda.ExecuteNonQuery()
5330:       DatuIevade.SetAtslega("versija", "270")
5331:       Komanda.CommandText = "COMMIT TRANSACTION"
5332:       Komanda.ExecuteNonQuery()
5333:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2017.3.270. versiju")
5334:   End If
5335:   If Val(DatuIegūšana.GetAtslega("versija")) = 270 Then
5336:       Komanda.CommandText = "BEGIN TRANSACTION"
5337:       Komanda.ExecuteNonQuery()
5338:       Komanda.CommandText = "ALTER TABLE Hronokont ADD COLUMN PartijaID Text(100) NOT NULL"
5339:       Komanda.ExecuteNonQuery()
5340:
5341:
5342:       Komanda.CommandText = "ALTER TABLE Hronokont ADD COLUMN AkcizesMarka Text(255) NOT NULL"
5343:       Komanda.ExecuteNonQuery()
5344:
5345:
5346:       DatuIevade.SetAtslega("versija", "272")
5347:       Komanda.CommandText = "COMMIT TRANSACTION"
5348:       Komanda.ExecuteNonQuery()
5349:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2017.3.272. versiju")
5350:   End If
5351:   If Val(DatuIegūšana.GetAtslega("versija")) = 272 Then
5352:       Komanda.CommandText = "BEGIN TRANSACTION"
5353:       Komanda.ExecuteNonQuery()
5354:       Komanda.CommandText = "ALTER TABLE Prece ADD COLUMN PartijaPazime Integer NOT NULL"
5355:       Komanda.ExecuteNonQuery()
5356:       Komanda.CommandText = "UPDATE Prece SET PartijaPazime = 0"
5357:       Komanda.ExecuteNonQuery()
5358:       Komanda.CommandText = "ALTER TABLE Hronokont Add Column  Partija Text(100) NOT NULL"
5359:       Komanda.ExecuteNonQuery()
5360:
5361:
5362:       Komanda.CommandText = "Alter table Hronokont drop column PartijaID"
5363:       Komanda.ExecuteNonQuery()
5364:       Komanda.CommandText = "ALTER TABLE Hronokont Add Column  AkcizeMarka Text(255) NOT NULL"
5365:       Komanda.ExecuteNonQuery()
5366:
5367:
5368:       Komanda.CommandText = "Alter table Hronokont drop column AkcizesMarka"
5369:       Komanda.ExecuteNonQuery()
5370:       DatuIevade.SetAtslega("versija", "274")
5371:       Komanda.CommandText = "COMMIT TRANSACTION"
5372:       Komanda.ExecuteNonQuery()
5373:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2017.3.274. versiju")
5374:   End If
5375:   If Val(DatuIegūšana.GetAtslega("versija")) = 274 Then
5376:       Komanda.CommandText = "BEGIN TRANSACTION"
5377:       Komanda.ExecuteNonQuery()
5378:       Komanda.CommandText = "CREATE TABLE AlgaGramatina (AlgaGramatinaID COUNTER)"
5379:       Komanda.ExecuteNonQuery()
5380:       Komanda.CommandText = "CREATE UNIQUE INDEX AlgaGramatinaIDIndex ON AlgaGramatina (AlgaGramatinaID) WITH PRIMARY"
5381:       Komanda.ExecuteNonQuery()
5382:       Komanda.CommandText = "ALTER TABLE AlgaGramatina ADD COLUMN PersonalID Integer NOT NULL"
5383:       Komanda.ExecuteNonQuery()
5384:       Komanda.CommandText = "ALTER TABLE AlgaGramatina ADD COLUMN DatumsNo Date NOT NULL"
5385:       Komanda.ExecuteNonQuery()
5386:       Komanda.CommandText = "ALTER TABLE AlgaGramatina ADD COLUMN DatumsLidz Date NOT NULL"
5387:       Komanda.ExecuteNonQuery()
5388:       Komanda.CommandText = "CREATE TABLE AlgaNeapliekMin (AlgaNeapliekMinID COUNTER)"
5389:       Komanda.ExecuteNonQuery()
5390:       Komanda.CommandText = "CREATE UNIQUE INDEX AlgaNeapliekMinIDIndex ON AlgaNeapliekMin (AlgaNeapliekMinID) WITH PRIMARY"
5391:       Komanda.ExecuteNonQuery()
5392:       Komanda.CommandText = "ALTER TABLE AlgaNeapliekMin ADD COLUMN PersonalID Integer NOT NULL"
5393:       Komanda.ExecuteNonQuery()
5394:       Komanda.CommandText = "ALTER TABLE AlgaNeapliekMin ADD COLUMN DatumsNo Date NOT NULL"
5395:       Komanda.ExecuteNonQuery()
5396:       Komanda.CommandText = "ALTER TABLE AlgaNeapliekMin ADD COLUMN DatumsLidz Date NOT NULL"
5397:       Komanda.ExecuteNonQuery()
5398:       Komanda.CommandText = "ALTER TABLE AlgaNeapliekMin ADD COLUMN AlgaNeapliekMinimums CURRENCY NOT NULL"
5399:       Komanda.ExecuteNonQuery()
5400:       Komanda.CommandText = "CREATE TABLE AlgaVSAOIStatuss (AlgaVSAOIStatussID COUNTER)"
5401:       Komanda.ExecuteNonQuery()
5402:       Komanda.CommandText = "CREATE UNIQUE INDEX AlgaVSAOIStatussIDIndex ON AlgaVSAOIStatuss (AlgaVSAOIStatussID) WITH PRIMARY"
5403:       Komanda.ExecuteNonQuery()
5404:       Komanda.CommandText = "ALTER TABLE AlgaVSAOIStatuss ADD COLUMN PersonalID Integer NOT NULL"
5405:       Komanda.ExecuteNonQuery()
5406:       Komanda.CommandText = "ALTER TABLE AlgaVSAOIStatuss ADD COLUMN DatumsNo Date NOT NULL"
5407:       Komanda.ExecuteNonQuery()
5408:       Komanda.CommandText = "ALTER TABLE AlgaVSAOIStatuss ADD COLUMN DatumsLidz Date NOT NULL"
5409:       Komanda.ExecuteNonQuery()
5410:       Komanda.CommandText = "ALTER TABLE AlgaVSAOIStatuss ADD COLUMN StatussID Integer NOT NULL"
5411:       Komanda.ExecuteNonQuery()
5412:       DatuIevade.SetAtslega("versija", "275")
5413:       Komanda.CommandText = "COMMIT TRANSACTION"
5414:       Komanda.ExecuteNonQuery()
5415:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2017.3.275. versiju")
5416:   End If
5425:   If Val(DatuIegūšana.GetAtslega("versija")) = 275 Then
5426:       Komanda.CommandText = "BEGIN TRANSACTION"
5427:       Komanda.ExecuteNonQuery()
5428:       Komanda.CommandText = "ALTER Table PersNotik ADD COLUMN PersNotikDokumentsNr Text(100) NOT NULL"
5429:       Komanda.ExecuteNonQuery()
5430:       DatuIevade.SetAtslega("versija", "276")
5431:       Komanda.CommandText = "COMMIT TRANSACTION"
5432:       Komanda.ExecuteNonQuery()
5433:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2017.3.276. versiju")
5434:   End If
5435:   If Val(DatuIegūšana.GetAtslega("versija")) = 276 Then
5436:       Komanda.CommandText = "BEGIN TRANSACTION"
5437:       Komanda.ExecuteNonQuery()
5440:       DatuIevade.SetAtslega("versija", "277")
5441:       Komanda.CommandText = "COMMIT TRANSACTION"
5442:       Komanda.ExecuteNonQuery()
5443:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2017.3.277. versiju")
5444:   End If
5445:   If Val(DatuIegūšana.GetAtslega("versija")) = 277 Then
5446:       Komanda.CommandText = "BEGIN TRANSACTION"
5447:       Komanda.ExecuteNonQuery()
5448:       Komanda.CommandText = "ALTER Table Alga ADD COLUMN IrIesniegtaAlgasGramatina Integer NOT NULL"
5449:       Komanda.ExecuteNonQuery()
5450:       Komanda.CommandText = "ALTER Table Alga ADD COLUMN IrIesniegtsIesniegumsAtbrNo20 Integer NOT NULL"
5451:       Komanda.ExecuteNonQuery()
5452:       Komanda.CommandText = "ALTER Table Alga ADD COLUMN AutomatisksAlguNodAprekins Integer NOT NULL"
5453:       Komanda.ExecuteNonQuery()
5454:       DatuIevade.SetAtslega("versija", "278")
5455:       Komanda.CommandText = "COMMIT TRANSACTION"
5456:       Komanda.ExecuteNonQuery()
5457:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2017.3.278. versiju")
5458:   End If
5460:   If Val(DatuIegūšana.GetAtslega("versija")) = 278 Then
5461:       Komanda.CommandText = "BEGIN TRANSACTION"
5462:       Komanda.ExecuteNonQuery()
5469:       DatuIevade.SetAtslega("versija", "280")
5470:       Komanda.CommandText = "COMMIT TRANSACTION"
5471:       Komanda.ExecuteNonQuery()
5472:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2018.1.280. versiju")
5473:   End If
5475:   If Val(DatuIegūšana.GetAtslega("versija")) = 280 Then
5476:       Komanda.CommandText = "BEGIN TRANSACTION"
5477:       Komanda.ExecuteNonQuery()
5478:       DatuIevade.SetAtslega("versija", "282")
5479:       Komanda.CommandText = "COMMIT TRANSACTION"
5480:       Komanda.ExecuteNonQuery()
5481:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2018.1.282. versiju")
5482:   End If
5485:   If Val(DatuIegūšana.GetAtslega("versija")) = 282 Then
5486:       Komanda.CommandText = "BEGIN TRANSACTION"
5487:       Komanda.ExecuteNonQuery()
5488:       DatuIevade.SetAtslega("versija", "284")
5489:       Komanda.CommandText = "COMMIT TRANSACTION"
5490:       Komanda.ExecuteNonQuery()
5491:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2018.1.284. versiju")
5492:   End If
5493:   If Val(DatuIegūšana.GetAtslega("versija")) = 284 Then
5494:       Komanda.CommandText = "BEGIN TRANSACTION"
5495:       Komanda.ExecuteNonQuery()
5496:       DatuIevade.SetAtslega("versija", "286")
5497:       Komanda.CommandText = "COMMIT TRANSACTION"
5498:       Komanda.ExecuteNonQuery()
5499:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2018.1.286. versiju")
5500:   End If
5510:   If Val(DatuIegūšana.GetAtslega("versija")) = 286 Then
5511:       Komanda.CommandText = "BEGIN TRANSACTION"
5512:       Komanda.ExecuteNonQuery()
5513:       DatuIevade.SetAtslega("versija", "288")
5514:       Komanda.CommandText = "COMMIT TRANSACTION"
5515:       Komanda.ExecuteNonQuery()
5516:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2018.1.288. versiju")
5517:   End If
5518:   If Val(DatuIegūšana.GetAtslega("versija")) = 288 Then
5519:       Komanda.CommandText = "BEGIN TRANSACTION"
5520:       Komanda.ExecuteNonQuery()
5521:       DatuIevade.SetAtslega("versija", "290")
5522:       Komanda.CommandText = "COMMIT TRANSACTION"
5523:       Komanda.ExecuteNonQuery()
5524:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2018.1.290. versiju")
5525:   End If
5536:   If Val(DatuIegūšana.GetAtslega("versija")) = 290 Then
5537:       Komanda.CommandText = "BEGIN TRANSACTION"
5538:       Komanda.ExecuteNonQuery()
5539:       DatuIevade.SetAtslega("versija", "291")
5540:       Komanda.CommandText = "COMMIT TRANSACTION"
5541:       Komanda.ExecuteNonQuery()
5542:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2018.1.291. versiju")
5543:   End If
5544:   If Val(DatuIegūšana.GetAtslega("versija")) = 291 Then
5545:       Komanda.CommandText = "BEGIN TRANSACTION"
5546:       Komanda.ExecuteNonQuery()
5547:       DatuIevade.SetAtslega("versija", "292")
5548:       Komanda.CommandText = "COMMIT TRANSACTION"
5549:       Komanda.ExecuteNonQuery()
5550:       DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2018.1.292. versiju")
5551:   End If
5555:   If Val(DatuIegūšana.GetAtslega("versija")) = 292 Then
5556:       Komanda.CommandText = "BEGIN TRANSACTION"
5557:       Komanda.ExecuteNonQuery()
5558:       Komanda.CommandText = "CREATE TABLE AlgaAutorligumuSaraksts (AlgaAutorligumuSarakstsID COUNTER)"
5559:       Komanda.ExecuteNonQuery()
5560:       Komanda.CommandText = "CREATE UNIQUE INDEX AlgaAutorligumuSarakstsIDIndex ON AlgaAutorligumuSaraksts (AlgaAutorligumuSarakstsID) WITH PRIMARY"
5561:       Komanda.ExecuteNonQuery()
5562:       Komanda.CommandText = "ALTER TABLE AlgaAutorligumuSaraksts ADD COLUMN LigumaNumurs TEXT(255) NOT NULL"
5563:       Komanda.ExecuteNonQuery()
5564:       Komanda.CommandText = "ALTER TABLE AlgaAutorligumuSaraksts ADD COLUMN PersonalID Integer NOT NULL"
5565:       Komanda.ExecuteNonQuery()
5566:       Komanda.CommandText = "ALTER TABLE AlgaAutorligumuSaraksts ADD COLUMN DatumsNo Date NOT NULL"
5567:       Komanda.ExecuteNonQuery()
5568:       Komanda.CommandText = "ALTER TABLE AlgaAutorligumuSaraksts ADD COLUMN DatumsLidz Date NOT NULL"
5569:       Komanda.ExecuteNonQuery()
5570:       Komanda.CommandText = "ALTER TABLE AlgaAutorligumuSaraksts ADD COLUMN LigumaSumma CURRENCY NOT NULL"
5571:       Komanda.ExecuteNonQuery()
5572:       Komanda.CommandText = "ALTER TABLE AlgaAutorligumuSaraksts ADD COLUMN AttaisnotoIzdevumuLikme CURRENCY NOT NULL"
5573:       Komanda.ExecuteNonQuery()
5574:       Komanda.CommandText = "ALTER TABLE AlgaAutorligumuSaraksts ADD COLUMN IINLikme CURRENCY NOT NULL"
5575:       Komanda.ExecuteNonQuery()
5576:       Komanda.CommandText = "ALTER TABLE AlgaAutorligumuSaraksts ADD COLUMN VSAOILikme CURRENCY NOT NULL"
5577:       Komanda.ExecuteNonQuery()
5578:       Komanda.CommandText = "ALTER TABLE AlgaAutorligumuSaraksts ADD COLUMN Piezimes TEXT(255) NOT NULL"
5579:       Komanda.ExecuteNonQuery()
5580:       Komanda.CommandText = "CREATE TABLE AlgaAutorligumuIzmaksuSaraksts (AlgaAutorligumuIzmaksuSarakstsID COUNTER)"
5581:       Komanda.ExecuteNonQuery()
5582:       Komanda.CommandText = "CREATE UNIQUE INDEX AlgaAutorligumuIzmaksuSarakstsIDIndex ON AlgaAutorligumuIzmaksuSaraksts (AlgaAutorligumuIzmaksuSarakstsID) WITH PRIMARY"
5583:       Komanda.ExecuteNonQuery()
5584:       Komanda.CommandText = "ALTER TABLE AlgaAutorligumuIzmaksuSaraksts ADD COLUMN Numurs TEXT(255) NOT NULL"
5585:       Komanda.ExecuteNonQuery()
5586:       Komanda.CommandText = "ALTER TABLE AlgaAutorligumuIzmaksuSaraksts ADD COLUMN AprMenesis Date NOT NULL"
5587:       Komanda.ExecuteNonQuery()
5588:       Komanda.CommandText = "ALTER TABLE AlgaAutorligumuIzmaksuSaraksts ADD COLUMN IzmMenesis Date NOT NULL"
5589:       Komanda.ExecuteNonQuery()
5590:       Komanda.CommandText = "ALTER TABLE AlgaAutorligumuIzmaksuSaraksts ADD COLUMN Piezimes TEXT(255) NOT NULL"
5591:       Komanda.ExecuteNonQuery()
5592:       Komanda.CommandText = "CREATE TABLE AlgaAutorligumuIzmaksa (AlgaAutorligumuIzmaksaID COUNTER)"
5593:       Komanda.ExecuteNonQuery()
5594:       Komanda.CommandText = "CREATE UNIQUE INDEX AlgaAutorligumuIzmaksaIDIndex ON AlgaAutorligumuIzmaksa (AlgaAutorligumuIzmaksaID) WITH PRIMARY"
5595:       Komanda.ExecuteNonQuery()
5596:       Komanda.CommandText = "ALTER TABLE AlgaAutorligumuIzmaksa ADD COLUMN AlgaAutorligumuIzmaksuSarakstsID Integer NOT NULL"
5597:       Komanda.ExecuteNonQuery()
5598:       Komanda.CommandText = "ALTER TABLE AlgaAutorligumuIzmaksa ADD COLUMN PersonalID Integer NOT NULL"
5599:       Komanda.ExecuteNonQuery()
5600:       Komanda.CommandText = "ALTER TABLE AlgaAutorligumuIzmaksa ADD COLUMN Summa CURRENCY NOT NULL"
5601:       Komanda.ExecuteNonQuery()
5602:       Komanda.CommandText = "ALTER TABLE AlgaAutorligumuIzmaksa ADD COLUMN AttaisnotoIzdevumuLikme CURRENCY NOT NULL"
5603:       Komanda.ExecuteNonQuery()
5604:       Komanda.CommandText = "ALTER TABLE AlgaAutorligumuIzmaksa ADD COLUMN NeapliekamieMinimumi CURRENCY NOT NULL"
5605:       Komanda.ExecuteNonQuery()
5606:       Komanda.CommandText = "ALTER TABLE AlgaAutorligumuIzmaksa ADD COLUMN VSAOILikme CURRENCY NOT NULL"
5607:       Komanda.ExecuteNonQuery()
5608:       Komanda.CommandText = "ALTER TABLE AlgaAutorligumuIzmaksa ADD COLUMN AprekVSAOI CURRENCY NOT NULL"
5609:       Komanda.ExecuteNonQuery()
5610:       Komanda.CommandText = "ALTER TABLE AlgaAutorligumuIzmaksa ADD COLUMN IINLikme CURRENCY NOT NULL"
5611:       Komanda.ExecuteNonQuery()
5612:       Komanda.CommandText = "ALTER TABLE AlgaAutorligumuIzmaksa ADD COLUMN AprekIIN CURRENCY NOT NULL"
5613:       Komanda.ExecuteNonQuery()
5614:       Komanda.CommandText = "ALTER TABLE AlgaAutorligumuIzmaksa ADD COLUMN Izmaksa CURRENCY NOT NULL"
5615:       Komanda.ExecuteNonQuery()
15590:      DatuIevade.SetAtslega("versija", "294")
15591:      Komanda.CommandText = "COMMIT TRANSACTION"
15592:      Komanda.ExecuteNonQuery()
15593:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2018.2.294. versiju")
15594:  End If
15595:  If Val(DatuIegūšana.GetAtslega("versija")) = 294 Then
15596:      Komanda.CommandText = "BEGIN TRANSACTION"
15597:      Komanda.ExecuteNonQuery()
15598:      DatuIevade.SetAtslega("versija", "296")
15599:      Komanda.CommandText = "COMMIT TRANSACTION"
15600:      Komanda.ExecuteNonQuery()
15601:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2018.2.296. versiju")
15602:  End If
15603:  If Val(DatuIegūšana.GetAtslega("versija")) = 296 Then
15604:      Komanda.CommandText = "BEGIN TRANSACTION"
15605:      Komanda.ExecuteNonQuery()
15606:      DatuIevade.SetAtslega("versija", "298")
15607:      Komanda.CommandText = "COMMIT TRANSACTION"
15608:      Komanda.ExecuteNonQuery()
15609:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2018.3.298. versiju")
15610:  End If
15611:  If Val(DatuIegūšana.GetAtslega("versija")) = 298 Then
15612:      Komanda.CommandText = "BEGIN TRANSACTION"
15613:      Komanda.ExecuteNonQuery()
15614:      DatuIevade.SetAtslega("versija", "300")
15615:      Komanda.CommandText = "COMMIT TRANSACTION"
15616:      Komanda.ExecuteNonQuery()
15617:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2018.3.300. versiju")
15618:  End If
15619:  If Val(DatuIegūšana.GetAtslega("versija")) = 300 Then
15620:      Komanda.CommandText = "BEGIN TRANSACTION"
15621:      Komanda.ExecuteNonQuery()
15622:      DatuIevade.SetAtslega("versija", "302")
15623:      Komanda.CommandText = "COMMIT TRANSACTION"
15624:      Komanda.ExecuteNonQuery()
15625:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2018.3.302. versiju")
15626:  End If
15627:  If Val(DatuIegūšana.GetAtslega("versija")) = 302 Then
15628:      Komanda.CommandText = "BEGIN TRANSACTION"
15629:      Komanda.ExecuteNonQuery()
15630:      DatuIevade.SetAtslega("versija", "304")
15631:      Komanda.CommandText = "COMMIT TRANSACTION"
15632:      Komanda.ExecuteNonQuery()
15633:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2018.3.304. versiju")
15634:  End If
15635:  If Val(DatuIegūšana.GetAtslega("versija")) = 304 Then
15636:      Komanda.CommandText = "BEGIN TRANSACTION"
15637:      Komanda.ExecuteNonQuery()
15638:      DatuIevade.SetAtslega("versija", "305")
15639:      Komanda.CommandText = "COMMIT TRANSACTION"
15640:      Komanda.ExecuteNonQuery()
15641:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2018.3.305. versiju")
15642:  End If
15643:  If Val(DatuIegūšana.GetAtslega("versija")) = 305 Then
15644:      Komanda.CommandText = "BEGIN TRANSACTION"
15645:      Komanda.ExecuteNonQuery()
15646:      DatuIevade.SetAtslega("versija", "306")
15647:      Komanda.CommandText = "COMMIT TRANSACTION"
15648:      Komanda.ExecuteNonQuery()
15649:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2019.1.306. versiju")
15650:  End If
15651:  If Val(DatuIegūšana.GetAtslega("versija")) = 306 Then
15652:      Komanda.CommandText = "BEGIN TRANSACTION"
15653:      Komanda.ExecuteNonQuery()
15654:      DatuIevade.SetAtslega("versija", "308")
15655:      Komanda.CommandText = "COMMIT TRANSACTION"
15656:      Komanda.ExecuteNonQuery()
15657:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2019.1.308.versiju")
15658:  End If
15659:  If Val(DatuIegūšana.GetAtslega("versija")) = 308 Then
15660:      Komanda.CommandText = "BEGIN TRANSACTION"
15661:      Komanda.ExecuteNonQuery()
15662:      DatuIevade.SetAtslega("versija", "310")
15663:      Komanda.CommandText = "COMMIT TRANSACTION"
15664:      Komanda.ExecuteNonQuery()
15665:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2019.1.310.versiju")
15666:  End If
15667:  If Val(DatuIegūšana.GetAtslega("versija")) = 310 Then
15668:      Komanda.CommandText = "BEGIN TRANSACTION"
15669:      Komanda.ExecuteNonQuery()
15670:      DatuIevade.SetAtslega("versija", "311")
15671:      Komanda.CommandText = "COMMIT TRANSACTION"
15672:      Komanda.ExecuteNonQuery()
15673:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2019.1.311.versiju")
15674:  End If
15675:  If Val(DatuIegūšana.GetAtslega("versija")) = 311 Then
15676:      Komanda.CommandText = "BEGIN TRANSACTION"
15677:      Komanda.ExecuteNonQuery()
15678:      DatuIevade.SetAtslega("versija", "312")
15679:      Komanda.CommandText = "COMMIT TRANSACTION"
15680:      Komanda.ExecuteNonQuery()
15681:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2019.1.312.versiju")
15682:  End If
15683:  If Val(DatuIegūšana.GetAtslega("versija")) = 312 Then
15684:      Komanda.CommandText = "BEGIN TRANSACTION"
15685:      Komanda.ExecuteNonQuery()
15686:      DatuIevade.SetAtslega("versija", "314")
15687:      Komanda.CommandText = "COMMIT TRANSACTION"
15688:      Komanda.ExecuteNonQuery()
15689:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2019.1.314.versiju")
15690:  End If
15691:  If Val(DatuIegūšana.GetAtslega("versija")) = 314 Then
15692:      Komanda.CommandText = "BEGIN TRANSACTION"
15693:      Komanda.ExecuteNonQuery()
15695:      Komanda.CommandText = "CREATE TABLE KvitsIzlietojums (KvitsIzlietojumsID COUNTER)"
15696:      Komanda.ExecuteNonQuery()
15697:      Komanda.CommandText = "CREATE UNIQUE INDEX KvitsIzlietojumsIDIndex ON KvitsIzlietojums (KvitsIzlietojumsID) WITH PRIMARY"
15698:      Komanda.ExecuteNonQuery()
15699:      Komanda.CommandText = "ALTER TABLE KvitsIzlietojums ADD COLUMN IesniedzejaVeids TEXT(1) NOT NULL"
15700:      Komanda.ExecuteNonQuery()
15701:      Komanda.CommandText = "ALTER TABLE KvitsIzlietojums ADD COLUMN KvisuVeids TEXT(1) NOT NULL"
15702:      Komanda.ExecuteNonQuery()
15703:      Komanda.CommandText = "ALTER TABLE KvitsIzlietojums ADD COLUMN Grupa TEXT(1) NOT NULL"
15704:      Komanda.ExecuteNonQuery()
15705:      Komanda.CommandText = "ALTER TABLE KvitsIzlietojums ADD COLUMN DatumsReg Date NOT NULL"
15706:      Komanda.ExecuteNonQuery()
15707:      Komanda.CommandText = "ALTER TABLE KvitsIzlietojums ADD COLUMN DatumsIzrakstisanas Date"
15708:      Komanda.ExecuteNonQuery()
15709:      Komanda.CommandText = "ALTER TABLE KvitsIzlietojums ADD COLUMN Serija TEXT(3) NOT NULL"
15710:      Komanda.ExecuteNonQuery()
15711:      Komanda.CommandText = "ALTER TABLE KvitsIzlietojums ADD COLUMN NumursNo Integer NOT NULL"
15712:      Komanda.ExecuteNonQuery()
15713:      Komanda.CommandText = "ALTER TABLE KvitsIzlietojums ADD COLUMN NumursLidz Integer NOT NULL"
15714:      Komanda.ExecuteNonQuery()
15715:      Komanda.CommandText = "ALTER TABLE KvitsIzlietojums ADD COLUMN Summa CURRENCY NOT NULL"
15716:      Komanda.ExecuteNonQuery()
15717:      Komanda.CommandText = "ALTER TABLE KvitsIzlietojums ADD COLUMN VardsUzvards TEXT(250) NOT NULL"
15718:      Komanda.ExecuteNonQuery()
15719:      Komanda.CommandText = "ALTER TABLE KvitsIzlietojums ADD COLUMN PersonasKods TEXT(50) NOT NULL"
15720:      Komanda.ExecuteNonQuery()
15721:      Komanda.CommandText = "ALTER TABLE KvitsIzlietojums ADD COLUMN Hash TEXT(64) NOT NULL"
15722:      Komanda.ExecuteNonQuery()
15723:      Komanda.CommandText = "CREATE TABLE KvitsIzlietojumsDetal (KvitsIzlietojumsDetalID COUNTER)"
15724:      Komanda.ExecuteNonQuery()
15725:      Komanda.CommandText = "CREATE UNIQUE INDEX KvitsIzlietojumsDetalIDIndex ON KvitsIzlietojumsDetal (KvitsIzlietojumsDetalID) WITH PRIMARY"
15726:      Komanda.ExecuteNonQuery()
15727:      Komanda.CommandText = "ALTER TABLE KvitsIzlietojumsDetal ADD COLUMN KvitsIzlietojumsID Integer NOT NULL"
15728:      Komanda.ExecuteNonQuery()
15729:      Komanda.CommandText = "ALTER TABLE KvitsIzlietojumsDetal ADD COLUMN Pakalpojums TEXT(250) NOT NULL"
15730:      Komanda.ExecuteNonQuery()
15731:      Komanda.CommandText = "ALTER TABLE KvitsIzlietojumsDetal ADD COLUMN UzGID Integer NOT NULL"
15732:      Komanda.ExecuteNonQuery()
15733:      Komanda.CommandText = "ALTER TABLE KvitsIzlietojumsDetal ADD COLUMN Daudzums CURRENCY NOT NULL"
15734:      Komanda.ExecuteNonQuery()
15735:      Komanda.CommandText = "ALTER TABLE KvitsIzlietojumsDetal ADD COLUMN Cena CURRENCY NOT NULL"
15736:      Komanda.ExecuteNonQuery()
15737:      Komanda.CommandText = "ALTER TABLE KvitsIzlietojumsDetal ADD COLUMN Vertiba CURRENCY NOT NULL"
15738:      Komanda.ExecuteNonQuery()
15739:      Komanda.CommandText = "ALTER TABLE KvitsIzlietojumsDetal ADD COLUMN Atlaides CURRENCY NOT NULL"
15740:      Komanda.ExecuteNonQuery()
15741:      Komanda.CommandText = "ALTER TABLE KvitsIzlietojumsDetal ADD COLUMN PvnLikme Integer NOT NULL"
15742:      Komanda.ExecuteNonQuery()
15743:      Komanda.CommandText = "ALTER TABLE KvitsIzlietojumsDetal ADD COLUMN PvnSumma CURRENCY NOT NULL"
15744:      Komanda.ExecuteNonQuery()
15745:      Komanda.CommandText = "ALTER TABLE KvitsIzlietojumsDetal ADD COLUMN Summa CURRENCY NOT NULL"
15746:      Komanda.ExecuteNonQuery()
15750:      DatuIevade.SetAtslega("versija", "315")
15751:      Komanda.CommandText = "COMMIT TRANSACTION"
15752:      Komanda.ExecuteNonQuery()
15753:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2019.1.315.versiju")
15754:  End If
15755:  If Val(DatuIegūšana.GetAtslega("versija")) = 315 Then
15756:      Komanda.CommandText = "BEGIN TRANSACTION"
15757:      Komanda.ExecuteNonQuery()
15758:      DatuIevade.SetAtslega("versija", "316")
15759:      Komanda.CommandText = "COMMIT TRANSACTION"
15760:      Komanda.ExecuteNonQuery()
15761:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2019.1.316.versiju")
15762:  End If
15763:  If Val(DatuIegūšana.GetAtslega("versija")) = 316 Then
15764:      Komanda.CommandText = "BEGIN TRANSACTION"
15765:      Komanda.ExecuteNonQuery()
15766:      DatuIevade.SetAtslega("versija", "317")
15767:      Komanda.CommandText = "COMMIT TRANSACTION"
15768:      Komanda.ExecuteNonQuery()
15769:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2019.1.317.versiju")
15770:  End If
15771:  If Val(DatuIegūšana.GetAtslega("versija")) = 317 Then
15772:      Komanda.CommandText = "BEGIN TRANSACTION"
15773:      Komanda.ExecuteNonQuery()
15774:      DatuIevade.SetAtslega("versija", "318")
15775:      Komanda.CommandText = "COMMIT TRANSACTION"
15776:      Komanda.ExecuteNonQuery()
15777:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2019.1.318.versiju")
15778:  End If
15779:  If Val(DatuIegūšana.GetAtslega("versija")) = 318 Then
15780:      Komanda.CommandText = "BEGIN TRANSACTION"
15781:      Komanda.ExecuteNonQuery()
15782:      Komanda.CommandText = "ALTER TABLE Personal ADD COLUMN Autor_atl_sanemejs INTEGER NOT NULL"
15783:      Komanda.ExecuteNonQuery()
15784:      Komanda.CommandText = "UPDATE Personal SET Autor_atl_sanemejs = 0"
15785:      Komanda.ExecuteNonQuery()
15786:      DatuIevade.SetAtslega("versija", "320")
15787:      Komanda.CommandText = "COMMIT TRANSACTION"
15788:      Komanda.ExecuteNonQuery()
15789:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2019.2.320.versiju")
15790:  End If
15791:  If Val(DatuIegūšana.GetAtslega("versija")) = 320 Then
15792:      Komanda.CommandText = "BEGIN TRANSACTION"
15793:      Komanda.ExecuteNonQuery()
15798:      DatuIevade.SetAtslega("versija", "322")
15799:      Komanda.CommandText = "COMMIT TRANSACTION"
15800:      Komanda.ExecuteNonQuery()
15801:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2019.2.322.versiju")
15802:  End If
15804:  If Val(DatuIegūšana.GetAtslega("versija")) = 322 Then
15805:      Komanda.CommandText = "BEGIN TRANSACTION"
15806:      Komanda.ExecuteNonQuery()
15807:      DatuIevade.SetAtslega("versija", "324")
15808:      Komanda.CommandText = "COMMIT TRANSACTION"
15809:      Komanda.ExecuteNonQuery()
15810:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2019.2.324.versiju")
15811:  End If
15812:  If Val(DatuIegūšana.GetAtslega("versija")) = 324 Then
15813:      Komanda.CommandText = "BEGIN TRANSACTION"
15814:      Komanda.ExecuteNonQuery()
15815:      DatuIevade.SetAtslega("versija", "326")
15816:      Komanda.CommandText = "COMMIT TRANSACTION"
15817:      Komanda.ExecuteNonQuery()
15818:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2019.3.326.versiju")
15819:  End If
15820:  If Val(DatuIegūšana.GetAtslega("versija")) = 326 Then
15821:      Komanda.CommandText = "BEGIN TRANSACTION"
15822:      Komanda.ExecuteNonQuery()
15823:      DatuIevade.SetAtslega("versija", "327")
15824:      Komanda.CommandText = "COMMIT TRANSACTION"
15825:      Komanda.ExecuteNonQuery()
15826:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2019.3.327.versiju")
15827:  End If
15828:  If Val(DatuIegūšana.GetAtslega("versija")) = 327 Then
15829:      Komanda.CommandText = "BEGIN TRANSACTION"
15830:      Komanda.ExecuteNonQuery()
15831:      DatuIevade.SetAtslega("versija", "328")
15832:      Komanda.CommandText = "COMMIT TRANSACTION"
15833:      Komanda.ExecuteNonQuery()
15834:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2019.3.328.versiju")
15835:  End If
15836:  If Val(DatuIegūšana.GetAtslega("versija")) = 328 Then
15837:      Komanda.CommandText = "BEGIN TRANSACTION"
15838:      Komanda.ExecuteNonQuery()
15839:      DatuIevade.SetAtslega("versija", "330")
15840:      Komanda.CommandText = "COMMIT TRANSACTION"
15841:      Komanda.ExecuteNonQuery()
15842:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2019.3.330.versiju")
15843:  End If
15844:  If Val(DatuIegūšana.GetAtslega("versija")) = 330 Then
15845:      Komanda.CommandText = "BEGIN TRANSACTION"
15846:      Komanda.ExecuteNonQuery()
15847:      DatuIevade.SetAtslega("versija", "332")
15848:      Komanda.CommandText = "COMMIT TRANSACTION"
15849:      Komanda.ExecuteNonQuery()
15850:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2019.3.332.versiju")
15851:  End If
15852:  If Val(DatuIegūšana.GetAtslega("versija")) = 332 Then
15853:      Komanda.CommandText = "BEGIN TRANSACTION"
15854:      Komanda.ExecuteNonQuery()
15855:      DatuIevade.SetAtslega("versija", "334")
15856:      Komanda.CommandText = "COMMIT TRANSACTION"
15857:      Komanda.ExecuteNonQuery()
15858:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2019.3.334.versiju")
15859:  End If
15860:  If Val(DatuIegūšana.GetAtslega("versija")) = 334 Then
15861:      Komanda.CommandText = "BEGIN TRANSACTION"
15862:      Komanda.ExecuteNonQuery()
15863:      DatuIevade.SetAtslega("versija", "336")
15864:      Komanda.CommandText = "COMMIT TRANSACTION"
15865:      Komanda.ExecuteNonQuery()
15866:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2019.3.336.versiju")
15867:  End If
15868:  If Val(DatuIegūšana.GetAtslega("versija")) = 336 Then
15869:      Komanda.CommandText = "BEGIN TRANSACTION"
15870:      Komanda.ExecuteNonQuery()
15871:      DatuIevade.SetAtslega("versija", "340")
15872:      Komanda.CommandText = "COMMIT TRANSACTION"
15873:      Komanda.ExecuteNonQuery()
15874:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2020.1.340.versiju")
15875:  End If
15876:  If Val(DatuIegūšana.GetAtslega("versija")) = 340 Then
15877:      Komanda.CommandText = "BEGIN TRANSACTION"
15878:      Komanda.ExecuteNonQuery()
15879:      DatuIevade.SetAtslega("versija", "342")
15880:      Komanda.CommandText = "COMMIT TRANSACTION"
15881:      Komanda.ExecuteNonQuery()
15882:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2020.1.342.versiju")
15883:  End If
15884:  If Val(DatuIegūšana.GetAtslega("versija")) = 342 Then
15885:      Komanda.CommandText = "BEGIN TRANSACTION"
15886:      Komanda.ExecuteNonQuery()
15887:      DatuIevade.SetAtslega("versija", "343")
15888:      Komanda.CommandText = "COMMIT TRANSACTION"
15889:      Komanda.ExecuteNonQuery()
15890:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2020.1.343.versiju")
15891:  End If
15892:  If Val(DatuIegūšana.GetAtslega("versija")) = 343 Then
15893:      Komanda.CommandText = "BEGIN TRANSACTION"
15894:      Komanda.ExecuteNonQuery()
15895:      DatuIevade.SetAtslega("versija", "344")
15896:      Komanda.CommandText = "COMMIT TRANSACTION"
15897:      Komanda.ExecuteNonQuery()
15898:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2020.1.344.versiju")
15899:  End If
15901:  If Val(DatuIegūšana.GetAtslega("versija")) = 344 Then
15902:      Komanda.CommandText = "BEGIN TRANSACTION"
15903:      Komanda.ExecuteNonQuery()
15904:      DatuIevade.SetAtslega("versija", "346")
15905:      Komanda.CommandText = "COMMIT TRANSACTION"
15906:      Komanda.ExecuteNonQuery()
15907:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2020.1.346.versiju")
15908:  End If
        ' This step creates Piesaiste, Lietotajs and LietotajsDarbs, each first as a bare COUNTER
        ' column. A unique index WITH PRIMARY then makes that column the primary key, and the
        ' remaining columns are added one ALTER at a time inside the one transaction. Any failing
        ' statement goes to ErrorHandler, which rolls back this step. While versija still reads
        ' 346, the next call enters this block again from the start. The 352 step later makes
        ' LietotajsDarbs.TimeOUT nullable, so the NOT NULL given to it here does not hold for
        ' upgraded files, and a change to that table has to account for both steps. The step
        ' writes 348, not 347, and the following block tests for 348.
        If Val(DatuIegūšana.GetAtslega("versija")) = 346 Then
15910:      Komanda.CommandText = "BEGIN TRANSACTION"
15911:      Komanda.ExecuteNonQuery()
15912:      Komanda.CommandText = "CREATE TABLE Piesaiste (PiesaisteID COUNTER)"
15913:      Komanda.ExecuteNonQuery()
15914:      Komanda.CommandText = "CREATE UNIQUE INDEX PiesaisteIDIndex ON Piesaiste (PiesaisteID) WITH PRIMARY"
15915:      Komanda.ExecuteNonQuery()
15916:      Komanda.CommandText = "ALTER TABLE Piesaiste ADD COLUMN PayHronoID Integer NOT NULL"
15917:      Komanda.ExecuteNonQuery()
15918:      Komanda.CommandText = "ALTER TABLE Piesaiste ADD COLUMN InvoiceHronoID Integer NOT NULL"
15919:      Komanda.ExecuteNonQuery()
15920:      Komanda.CommandText = "ALTER TABLE Piesaiste ADD COLUMN PiesaisteSumma CURRENCY NOT NULL"
15921:      Komanda.ExecuteNonQuery()
15922:      Komanda.CommandText = "ALTER TABLE Piesaiste ADD COLUMN RaditIzdruka Integer NOT NULL"
15923:      Komanda.ExecuteNonQuery()
15924:      Komanda.CommandText = "ALTER TABLE Piesaiste ADD COLUMN Laiks Date NOT NULL"
15925:      Komanda.ExecuteNonQuery()
15926:      Komanda.CommandText = "ALTER TABLE Piesaiste ADD COLUMN LietotajsID Integer NOT NULL"
15927:      Komanda.ExecuteNonQuery()
15928:      Komanda.CommandText = "CREATE TABLE Lietotajs (LietotajsID COUNTER)"
15929:      Komanda.ExecuteNonQuery()
15930:      Komanda.CommandText = "CREATE UNIQUE INDEX LietotajsIDIndex ON Lietotajs (LietotajsID) WITH PRIMARY"
15931:      Komanda.ExecuteNonQuery()
15932:      Komanda.CommandText = "ALTER TABLE Lietotajs ADD COLUMN Email TEXT(255) NOT NULL"
15933:      Komanda.ExecuteNonQuery()
15934:      Komanda.CommandText = "ALTER TABLE Lietotajs ADD COLUMN Vards TEXT(255) NOT NULL"
15935:      Komanda.ExecuteNonQuery()
15936:      Komanda.CommandText = "ALTER TABLE Lietotajs ADD COLUMN Uzvards TEXT(255) NOT NULL"
15937:      Komanda.ExecuteNonQuery()
15938:      Komanda.CommandText = "ALTER TABLE Lietotajs ADD COLUMN Hash TEXT(255) NOT NULL"
15939:      Komanda.ExecuteNonQuery()
15940:      Komanda.CommandText = "ALTER TABLE Lietotajs ADD COLUMN HashDate Date NOT NULL"
15941:      Komanda.ExecuteNonQuery()
15942:      Komanda.CommandText = "ALTER TABLE Lietotajs ADD COLUMN LomaID Integer NOT NULL"
15943:      Komanda.ExecuteNonQuery()
15944:      Komanda.CommandText = "ALTER TABLE Lietotajs ADD COLUMN Laiks Date NOT NULL"
15945:      Komanda.ExecuteNonQuery()
15946:      Komanda.CommandText = "CREATE TABLE LietotajsDarbs (LietotajsDarbsID COUNTER)"
15947:      Komanda.ExecuteNonQuery()
15948:      Komanda.CommandText = "CREATE UNIQUE INDEX LietotajsDarbsIDIndex ON LietotajsDarbs (LietotajsDarbsID) WITH PRIMARY"
15949:      Komanda.ExecuteNonQuery()
15950:      Komanda.CommandText = "ALTER TABLE LietotajsDarbs ADD COLUMN LietotajsID Integer NOT NULL"
15951:      Komanda.ExecuteNonQuery()
15952:      Komanda.CommandText = "ALTER TABLE LietotajsDarbs ADD COLUMN TimeIN Date NOT NULL"
15953:      Komanda.ExecuteNonQuery()
15954:      Komanda.CommandText = "ALTER TABLE LietotajsDarbs ADD COLUMN TimeOUT Date NOT NULL"
15955:      Komanda.ExecuteNonQuery()
15956:      Komanda.CommandText = "ALTER TABLE LietotajsDarbs ADD COLUMN Machine Text(255) NOT NULL"
15957:      Komanda.ExecuteNonQuery()
15958:      DatuIevade.SetAtslega("versija", "348")
15959:      Komanda.CommandText = "COMMIT TRANSACTION"
15960:      Komanda.ExecuteNonQuery()
15961:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2020.2.348. versiju")
15962:  End If
15963:  If Val(DatuIegūšana.GetAtslega("versija")) = 348 Then
15964:      Komanda.CommandText = "BEGIN TRANSACTION"
15965:      Komanda.ExecuteNonQuery()
15966:      DatuIevade.SetAtslega("versija", "350")
15967:      Komanda.CommandText = "COMMIT TRANSACTION"
15968:      Komanda.ExecuteNonQuery()
15969:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2020.2.350.versiju")
15970:  End If
15971:  If Val(DatuIegūšana.GetAtslega("versija")) = 350 Then
15972:      Komanda.CommandText = "BEGIN TRANSACTION"
15973:      Komanda.ExecuteNonQuery()
15974:      DatuIevade.SetAtslega("versija", "352")
15975:      Komanda.CommandText = "COMMIT TRANSACTION"
15976:      Komanda.ExecuteNonQuery()
15977:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2020.2.352.versiju")
15978:  End If
15979:  If Val(DatuIegūšana.GetAtslega("versija")) = 352 Then
15980:      Komanda.CommandText = "BEGIN TRANSACTION"
15981:      Komanda.ExecuteNonQuery()
15982:      Komanda.CommandText = "CREATE TABLE LietotajsHistory (LietotajsHistoryID COUNTER)"
15983:      Komanda.ExecuteNonQuery()
15984:      Komanda.CommandText = "CREATE UNIQUE INDEX LietotajsHistoryIDIndex ON LietotajsHistory (LietotajsHistoryID) WITH PRIMARY"
15985:      Komanda.ExecuteNonQuery()
15986:      Komanda.CommandText = "ALTER TABLE LietotajsHistory ADD COLUMN LietotajsID Integer NOT NULL"
15987:      Komanda.ExecuteNonQuery()
15988:      Komanda.CommandText = "ALTER TABLE LietotajsHistory ADD COLUMN Email TEXT(255) NOT NULL"
15989:      Komanda.ExecuteNonQuery()
15990:      Komanda.CommandText = "ALTER TABLE LietotajsHistory ADD COLUMN Vards TEXT(255) NOT NULL"
15991:      Komanda.ExecuteNonQuery()
15992:      Komanda.CommandText = "ALTER TABLE LietotajsHistory ADD COLUMN Uzvards TEXT(255) NOT NULL"
15993:      Komanda.ExecuteNonQuery()
15994:      Komanda.CommandText = "ALTER TABLE LietotajsHistory ADD COLUMN Hash TEXT(255) NOT NULL"
15995:      Komanda.ExecuteNonQuery()
15996:      Komanda.CommandText = "ALTER TABLE LietotajsHistory ADD COLUMN HashDate Date NOT NULL"
15997:      Komanda.ExecuteNonQuery()
15998:      Komanda.CommandText = "ALTER TABLE LietotajsHistory ADD COLUMN LomaID Integer NOT NULL"
15999:      Komanda.ExecuteNonQuery()
16000:      Komanda.CommandText = "ALTER TABLE LietotajsHistory ADD COLUMN Laiks Date NOT NULL"
16002:      Komanda.ExecuteNonQuery()
16003:      Komanda.CommandText = "ALTER TABLE LietotajsHistory ADD COLUMN ChangeByUserID Integer NOT NULL"
16004:      Komanda.ExecuteNonQuery()
16005:      Komanda.CommandText = "CREATE TABLE UserEventList (UserEventListID COUNTER)"
16006:      Komanda.ExecuteNonQuery()
16007:      Komanda.CommandText = "CREATE UNIQUE INDEX UserEventListIDIndex ON UserEventList (UserEventListID) WITH PRIMARY"
16008:      Komanda.ExecuteNonQuery()
16009:      Komanda.CommandText = "ALTER TABLE UserEventList ADD COLUMN UserID Integer NOT NULL"
16010:      Komanda.ExecuteNonQuery()
16011:      Komanda.CommandText = "ALTER TABLE UserEventList ADD COLUMN Laiks Date NOT NULL"
16012:      Komanda.ExecuteNonQuery()
16013:      Komanda.CommandText = "ALTER TABLE UserEventList ADD COLUMN EventCode Integer NOT NULL"
16014:      Komanda.ExecuteNonQuery()
16015:      Komanda.CommandText = "ALTER TABLE UserEventList ADD COLUMN Description TEXT(255) NOT NULL"
16016:      Komanda.ExecuteNonQuery()
16017:      Komanda.CommandText = "ALTER TABLE UserEventList ADD COLUMN Machine TEXT(255) NOT NULL"
16018:      Komanda.ExecuteNonQuery()
16019:      Komanda.CommandText = "ALTER TABLE UserEventList ADD COLUMN ChangeByUserID Integer NOT NULL"
16020:      Komanda.ExecuteNonQuery()
16021:      Komanda.CommandText = "ALTER TABLE LietotajsDarbs ALTER COLUMN TimeOUT Date NULL"
16022:      Komanda.ExecuteNonQuery()
16023:      DatuIevade.SetAtslega("versija", "354")
16024:      Komanda.CommandText = "COMMIT TRANSACTION"
16025:      Komanda.ExecuteNonQuery()
16026:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2020.2.354.versiju")
16027:  End If
16028:  If Val(DatuIegūšana.GetAtslega("versija")) = 354 Then
16029:      Komanda.CommandText = "BEGIN TRANSACTION"
16030:      Komanda.ExecuteNonQuery()
16031:      DatuIevade.SetAtslega("versija", "356")
16032:      Komanda.CommandText = "COMMIT TRANSACTION"
16033:      Komanda.ExecuteNonQuery()
16034:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2020.2.356.versiju")
16035:  End If
16036:  If Val(DatuIegūšana.GetAtslega("versija")) = 356 Then
16037:      Komanda.CommandText = "BEGIN TRANSACTION"
16038:      Komanda.ExecuteNonQuery()
16039:      DatuIevade.SetAtslega("versija", "358")
16040:      Komanda.CommandText = "COMMIT TRANSACTION"
16041:      Komanda.ExecuteNonQuery()
16042:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2020.2.358.versiju")
16043:  End If
16044:  If Val(DatuIegūšana.GetAtslega("versija")) = 358 Then
16045:      Komanda.CommandText = "BEGIN TRANSACTION"
16046:      Komanda.ExecuteNonQuery()
16047:      DatuIevade.SetAtslega("versija", "360")
16048:      Komanda.CommandText = "COMMIT TRANSACTION"
16049:      Komanda.ExecuteNonQuery()
16050:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2020.2.360.versiju")
16051:  End If
16052:  If Val(DatuIegūšana.GetAtslega("versija")) = 360 Then
16053:      Komanda.CommandText = "BEGIN TRANSACTION"
16054:      Komanda.ExecuteNonQuery()
16055:      DatuIevade.SetAtslega("versija", "364")
16056:      Komanda.CommandText = "COMMIT TRANSACTION"
16057:      Komanda.ExecuteNonQuery()
16058:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2020.3.364.versiju")
16059:  End If
16060:  If Val(DatuIegūšana.GetAtslega("versija")) = 364 Then
16061:      Komanda.CommandText = "BEGIN TRANSACTION"
16062:      Komanda.ExecuteNonQuery()
16065:      Komanda.CommandText = "CREATE TABLE AlgaDNLSaraksts (AlgaDNLSarakstsID COUNTER)"
16066:      Komanda.ExecuteNonQuery()
16067:      Komanda.CommandText = "CREATE UNIQUE INDEX AlgaDNLSarakstsIDIndex ON AlgaDNLSaraksts (AlgaDNLSarakstsID) WITH PRIMARY"
16068:      Komanda.ExecuteNonQuery()
16069:      Komanda.CommandText = "ALTER TABLE AlgaDNLSaraksts ADD COLUMN Numurs TEXT(255) NOT NULL"
16070:      Komanda.ExecuteNonQuery()
16071:      Komanda.CommandText = "ALTER TABLE AlgaDNLSaraksts ADD COLUMN PersonalID Integer NOT NULL"
16072:      Komanda.ExecuteNonQuery()
16073:      Komanda.CommandText = "ALTER TABLE AlgaDNLSaraksts ADD COLUMN DatumsNo Date NOT NULL"
16074:      Komanda.ExecuteNonQuery()
16075:      Komanda.CommandText = "ALTER TABLE AlgaDNLSaraksts ADD COLUMN DatumsLidz Date NOT NULL"
16076:      Komanda.ExecuteNonQuery()
16077:      Komanda.CommandText = "ALTER TABLE AlgaDNLSaraksts ADD COLUMN Tips Integer NOT NULL"
16078:      Komanda.ExecuteNonQuery()
16079:      Komanda.CommandText = "ALTER TABLE AlgaDNLSaraksts ADD COLUMN Veids Integer NOT NULL"
16080:      Komanda.ExecuteNonQuery()
16081:      Komanda.CommandText = "ALTER TABLE AlgaDNLSaraksts ADD COLUMN AprDiena Integer NOT NULL"
16082:      Komanda.ExecuteNonQuery()
16083:      Komanda.CommandText = "ALTER TABLE AlgaDNLSaraksts ADD COLUMN AprSumma CURRENCY NOT NULL"
16084:      Komanda.ExecuteNonQuery()
16085:      Komanda.CommandText = "ALTER TABLE AlgaDNLSaraksts ADD COLUMN Piezimes TEXT(255) NOT NULL"
16086:      Komanda.ExecuteNonQuery()
16087:      DatuIevade.SetAtslega("versija", "366")
16088:      Komanda.CommandText = "COMMIT TRANSACTION"
16089:      Komanda.ExecuteNonQuery()
16090:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2020.3.366.versiju")
16091:  End If
16092:  If Val(DatuIegūšana.GetAtslega("versija")) = 366 Then
16093:      Komanda.CommandText = "BEGIN TRANSACTION"
16094:      Komanda.ExecuteNonQuery()
16095:      DatuIevade.SetAtslega("versija", "368")
16096:      Komanda.CommandText = "COMMIT TRANSACTION"
16097:      Komanda.ExecuteNonQuery()
16098:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2020.3.368.versiju")
16099:  End If
16100:  If Val(DatuIegūšana.GetAtslega("versija")) = 368 Then
16110:      Komanda.CommandText = "BEGIN TRANSACTION"
16111:      Komanda.ExecuteNonQuery()
16112:      DatuIevade.SetAtslega("versija", "370")
16113:      Komanda.CommandText = "COMMIT TRANSACTION"
16114:      Komanda.ExecuteNonQuery()
16115:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2021.1.370.versiju")
16116:  End If
16107:  If Val(DatuIegūšana.GetAtslega("versija")) = 370 Then
16118:      Komanda.CommandText = "BEGIN TRANSACTION"
16119:      Komanda.ExecuteNonQuery()
16120:      DatuIevade.SetAtslega("versija", "372")
16121:      Komanda.CommandText = "COMMIT TRANSACTION"
16122:      Komanda.ExecuteNonQuery()
16123:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2021.1.372.versiju")
16124:  End If
16125:  If Val(DatuIegūšana.GetAtslega("versija")) = 372 Then
16126:      Komanda.CommandText = "BEGIN TRANSACTION"
16127:      Komanda.ExecuteNonQuery()
16128:      DatuIevade.SetAtslega("versija", "374")
16129:      Komanda.CommandText = "COMMIT TRANSACTION"
16130:      Komanda.ExecuteNonQuery()
16131:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2021.1.374.versiju")
16132:  End If
16133:  If Val(DatuIegūšana.GetAtslega("versija")) = 374 Then
16134:      Komanda.CommandText = "BEGIN TRANSACTION"
16135:      Komanda.ExecuteNonQuery()
16136:      DatuIevade.SetAtslega("versija", "375")
16137:      Komanda.CommandText = "COMMIT TRANSACTION"
16138:      Komanda.ExecuteNonQuery()
16139:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2021.1.375.versiju")
16140:  End If
16141:  If Val(DatuIegūšana.GetAtslega("versija")) = 375 Then
16142:      Komanda.CommandText = "BEGIN TRANSACTION"
16143:      Komanda.ExecuteNonQuery()
16144:      DatuIevade.SetAtslega("versija", "376")
16145:      Komanda.CommandText = "COMMIT TRANSACTION"
16146:      Komanda.ExecuteNonQuery()
16147:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2021.1.376.versiju")
16148:  End If
16149:  If Val(DatuIegūšana.GetAtslega("versija")) = 376 Then
16150:      Komanda.CommandText = "BEGIN TRANSACTION"
16151:      Komanda.ExecuteNonQuery()
16152:      DatuIevade.SetAtslega("versija", "378")
16153:      Komanda.CommandText = "COMMIT TRANSACTION"
16154:      Komanda.ExecuteNonQuery()
16155:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2021.1.378.versiju")
16156:  End If
16158:  If Val(DatuIegūšana.GetAtslega("versija")) = 378 Then
16159:      Komanda.CommandText = "BEGIN TRANSACTION"
16160:      Komanda.ExecuteNonQuery()
16161:      DatuIevade.SetAtslega("versija", "380")
16162:      Komanda.CommandText = "COMMIT TRANSACTION"
16163:      Komanda.ExecuteNonQuery()
16164:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2021.1.380.versiju")
16165:  End If
16166:  If Val(DatuIegūšana.GetAtslega("versija")) = 380 Then
16167:      Komanda.CommandText = "BEGIN TRANSACTION"
16168:      Komanda.ExecuteNonQuery()
16169:      DatuIevade.SetAtslega("versija", "382")
16170:      Komanda.CommandText = "COMMIT TRANSACTION"
16171:      Komanda.ExecuteNonQuery()
16172:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2021.1.382.versiju")
16173:  End If
16174:  If Val(DatuIegūšana.GetAtslega("versija")) = 382 Then
16175:      Komanda.CommandText = "BEGIN TRANSACTION"
16176:      Komanda.ExecuteNonQuery()
16177:      DatuIevade.SetAtslega("versija", "384")
16178:      Komanda.CommandText = "COMMIT TRANSACTION"
16179:      Komanda.ExecuteNonQuery()
16180:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2021.1.384.versiju")
16181:  End If
16182:  If Val(DatuIegūšana.GetAtslega("versija")) = 384 Then
16183:      Komanda.CommandText = "BEGIN TRANSACTION"
16184:      Komanda.ExecuteNonQuery()
16185:      DatuIevade.SetAtslega("versija", "386")
16186:      Komanda.CommandText = "COMMIT TRANSACTION"
16187:      Komanda.ExecuteNonQuery()
16188:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2021.1.386.versiju")
16189:  End If
16190:  If Val(DatuIegūšana.GetAtslega("versija")) = 386 Then
16191:      Komanda.CommandText = "BEGIN TRANSACTION"
16192:      Komanda.ExecuteNonQuery()
16193:      DatuIevade.SetAtslega("versija", "388")
16194:      Komanda.CommandText = "COMMIT TRANSACTION"
16195:      Komanda.ExecuteNonQuery()
16196:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2021.1.388.versiju")
16197:  End If
16198:  If Val(DatuIegūšana.GetAtslega("versija")) = 388 Then
16199:      Komanda.CommandText = "BEGIN TRANSACTION"
16200:      Komanda.ExecuteNonQuery()
16201:      DatuIevade.SetAtslega("versija", "390")
16202:      Komanda.CommandText = "COMMIT TRANSACTION"
16203:      Komanda.ExecuteNonQuery()
16204:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2021.2.390.versiju")
16205:  End If
16206:  If Val(DatuIegūšana.GetAtslega("versija")) = 390 Then
16207:      Komanda.CommandText = "BEGIN TRANSACTION"
16208:      Komanda.ExecuteNonQuery()
16209:      Komanda.CommandText = "ALTER TABLE AlgaAutorLigumuIzmaksa ADD COLUMN IINKods Integer NOT NULL"
16210:      Komanda.ExecuteNonQuery()
16211:      Komanda.CommandText = "UPDATE AlgaAutorLigumuIzmaksa SET IINKods = 1003"
16212:      Komanda.ExecuteNonQuery()
16213:      DatuIevade.SetAtslega("versija", "392")
16214:      Komanda.CommandText = "COMMIT TRANSACTION"
16215:      Komanda.ExecuteNonQuery()
16216:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2021.2.392.versiju")
16217:  End If
16218:  If Val(DatuIegūšana.GetAtslega("versija")) = 392 Then
16219:      Komanda.CommandText = "BEGIN TRANSACTION"
16220:      Komanda.ExecuteNonQuery()
16221:      DatuIevade.SetAtslega("versija", "393")
16222:      Komanda.CommandText = "COMMIT TRANSACTION"
16223:      Komanda.ExecuteNonQuery()
16224:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2021.2.393.versiju")
16225:  End If
16226:  If Val(DatuIegūšana.GetAtslega("versija")) = 393 Then
16227:      Komanda.CommandText = "BEGIN TRANSACTION"
16228:      Komanda.ExecuteNonQuery()
16229:      DatuIevade.SetAtslega("versija", "394")
16230:      Komanda.CommandText = "COMMIT TRANSACTION"
16231:      Komanda.ExecuteNonQuery()
16232:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2021.2.394.versiju")
16233:  End If
16234:  If Val(DatuIegūšana.GetAtslega("versija")) = 394 Then
16235:      Komanda.CommandText = "BEGIN TRANSACTION"
16236:      Komanda.ExecuteNonQuery()
16237:      DatuIevade.SetAtslega("versija", "396")
16238:      Komanda.CommandText = "COMMIT TRANSACTION"
16239:      Komanda.ExecuteNonQuery()
16240:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2021.2.396.versiju")
16241:  End If
16242:  If Val(DatuIegūšana.GetAtslega("versija")) = 396 Then
16243:      Komanda.CommandText = "BEGIN TRANSACTION"
16244:      Komanda.ExecuteNonQuery()
16246:      DatuIevade.SetAtslega("versija", "398")
16247:      Komanda.CommandText = "COMMIT TRANSACTION"
16248:      Komanda.ExecuteNonQuery()
16249:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2021.2.398.versiju")
16250:  End If
16251:  If Val(DatuIegūšana.GetAtslega("versija")) = 398 Then
16252:      Komanda.CommandText = "BEGIN TRANSACTION"
16253:      Komanda.ExecuteNonQuery()
            ' Darbatabele has one column per day, named D1 to D31, and the loop sends one ALTER
            ' per column. For example, Diena = 7 gives "ALTER TABLE Darbatabele ALTER COLUMN D7
            ' Text(4) NOT NULL". All 31 statements run inside the transaction begun at label 16252
            ' and before versija becomes 400. So the first column that is absent or cannot take
            ' the new definition sends the step to ErrorHandler with versija still at 398. The
            ' bound is 31 for every file, whatever the month length, so the table must have all 31
            ' columns for this step to finish. The For statement has no label of its own, so an
            ' error raised by it is reported under 16253.
            For Diena As Integer = 1 To 31
16254:          Komanda.CommandText = "ALTER TABLE Darbatabele ALTER COLUMN D" & Diena & " Text(4) NOT NULL"
16255:          Komanda.ExecuteNonQuery()
            Next
16256:      DatuIevade.SetAtslega("versija", "400")
16257:      Komanda.CommandText = "COMMIT TRANSACTION"
16258:      Komanda.ExecuteNonQuery()
16259:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2021.2.400.versiju")
16260:  End If
16261:  If Val(DatuIegūšana.GetAtslega("versija")) = 400 Then
16262:      Komanda.CommandText = "BEGIN TRANSACTION"
16263:      Komanda.ExecuteNonQuery()
16266:      DatuIevade.SetAtslega("versija", "402")
16267:      Komanda.CommandText = "COMMIT TRANSACTION"
16268:      Komanda.ExecuteNonQuery()
16269:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2021.3.402.versiju")
16270:  End If
16271:  If Val(DatuIegūšana.GetAtslega("versija")) = 402 Then
16272:      Komanda.CommandText = "BEGIN TRANSACTION"
16273:      Komanda.ExecuteNonQuery()
16274:      Komanda.CommandText = "ALTER TABLE Prece ADD COLUMN MinDaudzums CURRENCY NOT NULL"
16275:      Komanda.ExecuteNonQuery()
16276:      Komanda.CommandText = "UPDATE Prece SET MinDaudzums = 0"
16277:      Komanda.ExecuteNonQuery()
16278:      Komanda.CommandText = "ALTER TABLE Hrono ADD COLUMN Links TEXT(255) NULL"
16279:      Komanda.ExecuteNonQuery()
16280:      DatuIevade.SetAtslega("versija", "404")
16281:      Komanda.CommandText = "COMMIT TRANSACTION"
16282:      Komanda.ExecuteNonQuery()
16283:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2021.3.404.versiju")
16284:  End If
16285:  If Val(DatuIegūšana.GetAtslega("versija")) = 404 Then
16286:      Komanda.CommandText = "BEGIN TRANSACTION"
16287:      Komanda.ExecuteNonQuery()
16288:      Komanda.CommandText = "ALTER TABLE Personal ADD COLUMN RaditPKrekinos Integer NOT NULL"
16289:      Komanda.ExecuteNonQuery()
16290:      Komanda.CommandText = "UPDATE Personal SET RaditPKrekinos = 1"
16291:      Komanda.ExecuteNonQuery()
16292:      DatuIevade.SetAtslega("versija", "406")
16293:      Komanda.CommandText = "COMMIT TRANSACTION"
16294:      Komanda.ExecuteNonQuery()
16295:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2022.1.406.versiju")
16296:  End If
16297:  If Val(DatuIegūšana.GetAtslega("versija")) = 406 Then
16298:      Komanda.CommandText = "BEGIN TRANSACTION"
16299:      Komanda.ExecuteNonQuery()
16300:      DatuIevade.SetAtslega("versija", "408")
16301:      Komanda.CommandText = "COMMIT TRANSACTION"
16302:      Komanda.ExecuteNonQuery()
16303:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2022.1.408.versiju")
16304:  End If
16305:  If Val(DatuIegūšana.GetAtslega("versija")) = 408 Then
16306:      Komanda.CommandText = "BEGIN TRANSACTION"
16307:      Komanda.ExecuteNonQuery()
16308:      DatuIevade.SetAtslega("versija", "410")
16309:      Komanda.CommandText = "COMMIT TRANSACTION"
16310:      Komanda.ExecuteNonQuery()
16311:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2022.1.410.versiju")
16312:  End If
16313:  If Val(DatuIegūšana.GetAtslega("versija")) = 410 Then
16314:      Komanda.CommandText = "BEGIN TRANSACTION"
16315:      Komanda.ExecuteNonQuery()
16316:      DatuIevade.SetAtslega("versija", "411")
16317:      Komanda.CommandText = "COMMIT TRANSACTION"
16318:      Komanda.ExecuteNonQuery()
16319:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2022.1.411.versiju")
16320:  End If
16321:  If Val(DatuIegūšana.GetAtslega("versija")) = 411 Then
16322:      Komanda.CommandText = "BEGIN TRANSACTION"
16323:      Komanda.ExecuteNonQuery()
16324:      DatuIevade.SetAtslega("versija", "412")
16325:      Komanda.CommandText = "COMMIT TRANSACTION"
16326:      Komanda.ExecuteNonQuery()
16327:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2022.1.412.versiju")
16328:  End If
16329:  If Val(DatuIegūšana.GetAtslega("versija")) = 412 Then
16330:      Komanda.CommandText = "BEGIN TRANSACTION"
16331:      Komanda.ExecuteNonQuery()
16332:      DatuIevade.SetAtslega("versija", "414")
16333:      DatuIevade.SetAtslega("ppr-v1-1paraksts", "Pavadzīmi noformēja un preces izsniedza:")
16334:      DatuIevade.SetAtslega("ppr-v1-2paraksts", "Vārds un uzvārds: {Darbinieks}")
16335:      DatuIevade.SetAtslega("ppr-v1-3paraksts", "Atbildīgās personas paraksts: ______________________")
16336:      DatuIevade.SetAtslega("ppr-v1-4paraksts", "Preču izsniegšanas datums: {Datums}")
16337:      DatuIevade.SetAtslega("ppr-v1-11paraksts", "Preces saņēma:")
16338:      DatuIevade.SetAtslega("ppr-v1-12paraksts", "Vārds un uzvārds: _________________________________")
16339:      DatuIevade.SetAtslega("ppr-v1-13paraksts", "Atbildīgās personas paraksts: _____________________")
16340:      DatuIevade.SetAtslega("ppr-v1-14paraksts", "Preču saņemšanas datums: 20__.gada ___ ____________")
16341:      Komanda.CommandText = "COMMIT TRANSACTION"
16342:      Komanda.ExecuteNonQuery()
16343:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2022.1.414.versiju")
16344:  End If
16345:  If Val(DatuIegūšana.GetAtslega("versija")) = 414 Then
16346:      Komanda.CommandText = "BEGIN TRANSACTION"
16347:      Komanda.ExecuteNonQuery()
16348:      DatuIevade.SetAtslega("versija", "416")
16349:      Komanda.CommandText = "COMMIT TRANSACTION"
16350:      Komanda.ExecuteNonQuery()
16351:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2022.2.416.versiju")
16352:  End If
16353:  If Val(DatuIegūšana.GetAtslega("versija")) = 416 Then
16354:      Komanda.CommandText = "BEGIN TRANSACTION"
16355:      Komanda.ExecuteNonQuery()
16356:      DatuIevade.SetAtslega("versija", "418") : Komanda.CommandText = "CREATE TABLE AlgaRSSaraksts (AlgaRSSarakstsID COUNTER)"
16357:      Komanda.ExecuteNonQuery()
16358:      Komanda.CommandText = "CREATE UNIQUE INDEX AlgaRSSarakstsIDIndex ON AlgaRSSaraksts (AlgaRSSarakstsID) WITH PRIMARY"
16359:      Komanda.ExecuteNonQuery()
16360:      Komanda.CommandText = "ALTER TABLE AlgaRSSaraksts ADD COLUMN Numurs TEXT(255) NOT NULL"
16361:      Komanda.ExecuteNonQuery()
16362:      Komanda.CommandText = "ALTER TABLE AlgaRSSaraksts ADD COLUMN PersonalID Integer NOT NULL"
16363:      Komanda.ExecuteNonQuery()
16364:      Komanda.CommandText = "ALTER TABLE AlgaRSSaraksts ADD COLUMN DatumsNo Date NOT NULL"
16365:      Komanda.ExecuteNonQuery()
16366:      Komanda.CommandText = "ALTER TABLE AlgaRSSaraksts ADD COLUMN DatumsLidz Date NOT NULL"
16367:      Komanda.ExecuteNonQuery()
16368:      Komanda.CommandText = "ALTER TABLE AlgaRSSaraksts ADD COLUMN Tips Integer NOT NULL"
16369:      Komanda.ExecuteNonQuery()
16372:      Komanda.CommandText = "ALTER TABLE AlgaRSSaraksts ADD COLUMN NEapliekmin CURRENCY NOT NULL"
16373:      Komanda.ExecuteNonQuery()
16374:      Komanda.CommandText = "ALTER TABLE AlgaRSSaraksts ADD COLUMN NEapliekApgad CURRENCY NOT NULL"
16375:      Komanda.ExecuteNonQuery()
16376:      Komanda.CommandText = "ALTER TABLE AlgaRSSaraksts ADD COLUMN Piezimes TEXT(255) NOT NULL"
16377:      Komanda.ExecuteNonQuery()
16378:      Komanda.CommandText = "ALTER TABLE Alga ADD COLUMN RezidentaStatuss Integer NOT NULL"
16379:      Komanda.ExecuteNonQuery()
16380:      Komanda.CommandText = "UPDATE Alga SET RezidentaStatuss = 0"
16381:      Komanda.ExecuteNonQuery()
16382:      Komanda.CommandText = "COMMIT TRANSACTION"
16383:      Komanda.ExecuteNonQuery()
16384:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2022.2.418.versiju")
16385:  End If
16386:  If Val(DatuIegūšana.GetAtslega("versija")) = 418 Then
16387:      Komanda.CommandText = "BEGIN TRANSACTION"
16388:      Komanda.ExecuteNonQuery()
16389:      DatuIevade.SetAtslega("versija", "420")
16390:      Komanda.CommandText = "COMMIT TRANSACTION"
16391:      Komanda.ExecuteNonQuery()
16392:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2022.2.420.versiju")
16393:  End If
16394:  If Val(DatuIegūšana.GetAtslega("versija")) = 420 Then
16395:      Komanda.CommandText = "BEGIN TRANSACTION"
16396:      Komanda.ExecuteNonQuery()
16397:      DatuIevade.SetAtslega("versija", "422")
16398:      Komanda.CommandText = "COMMIT TRANSACTION"
16399:      Komanda.ExecuteNonQuery()
16400:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2022.2.422.versiju")
16401:  End If
16402:  If Val(DatuIegūšana.GetAtslega("versija")) = 422 Then
16403:      Komanda.CommandText = "BEGIN TRANSACTION"
16404:      Komanda.ExecuteNonQuery()
16405:      DatuIevade.SetAtslega("versija", "424")
16406:      Komanda.CommandText = "COMMIT TRANSACTION"
16407:      Komanda.ExecuteNonQuery()
16408:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2022.2.424.versiju")
16409:  End If
16410:  If Val(DatuIegūšana.GetAtslega("versija")) = 424 Then
16411:      Komanda.CommandText = "BEGIN TRANSACTION"
16412:      Komanda.ExecuteNonQuery()
16413:      DatuIevade.SetAtslega("versija", "426")
16414:      Komanda.CommandText = "COMMIT TRANSACTION"
16415:      Komanda.ExecuteNonQuery()
16416:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2022.2.426.versiju")
16417:  End If
16418:  If Val(DatuIegūšana.GetAtslega("versija")) = 426 Then
16419:      Komanda.CommandText = "BEGIN TRANSACTION"
16420:      Komanda.ExecuteNonQuery()
16421:      DatuIevade.SetAtslega("versija", "428")
16422:      Komanda.CommandText = "COMMIT TRANSACTION"
16423:      Komanda.ExecuteNonQuery()
16424:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2022.2.428.versiju")
16425:  End If
16426:  If Val(DatuIegūšana.GetAtslega("versija")) = 428 Then
16427:      Komanda.CommandText = "BEGIN TRANSACTION"
16428:      Komanda.ExecuteNonQuery()
16429:      DatuIevade.SetAtslega("versija", "430")
16430:      Komanda.CommandText = "COMMIT TRANSACTION"
16431:      Komanda.ExecuteNonQuery()
16432:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2022.3.430.versiju")
16433:  End If
16434:  If Val(DatuIegūšana.GetAtslega("versija")) = 430 Then
16435:      Komanda.CommandText = "BEGIN TRANSACTION"
16436:      Komanda.ExecuteNonQuery()
16437:      DatuIevade.SetAtslega("versija", "432")
16438:      Komanda.CommandText = "COMMIT TRANSACTION"
16439:      Komanda.ExecuteNonQuery()
16440:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2022.3.432.versiju")
16441:  End If
16442:  If Val(DatuIegūšana.GetAtslega("versija")) = 432 Then
16443:      Komanda.CommandText = "BEGIN TRANSACTION"
16444:      Komanda.ExecuteNonQuery()
16445:      DatuIevade.SetAtslega("versija", "434")
16446:      Komanda.CommandText = "COMMIT TRANSACTION"
16447:      Komanda.ExecuteNonQuery()
16448:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2022.3.434.versiju")
16449:  End If
16450:  If Val(DatuIegūšana.GetAtslega("versija")) = 434 Then
16451:      Komanda.CommandText = "BEGIN TRANSACTION"
16452:      Komanda.ExecuteNonQuery()
16453:      DatuIevade.SetAtslega("versija", "435")
16454:      Komanda.CommandText = "COMMIT TRANSACTION"
16455:      Komanda.ExecuteNonQuery()
16456:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2022.3.435.versiju")
16457:  End If
16458:  If Val(DatuIegūšana.GetAtslega("versija")) = 435 Then
16459:      Komanda.CommandText = "BEGIN TRANSACTION"
16460:      Komanda.ExecuteNonQuery()
16461:      DatuIevade.SetAtslega("versija", "436")
16462:      Komanda.CommandText = "COMMIT TRANSACTION"
16463:      Komanda.ExecuteNonQuery()
16464:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2022.3.436.versiju")
16465:  End If
16466:  If Val(DatuIegūšana.GetAtslega("versija")) = 436 Then
16467:      Komanda.CommandText = "BEGIN TRANSACTION"
16468:      Komanda.ExecuteNonQuery()
16469:      DatuIevade.SetAtslega("versija", "440")
16470:      Komanda.CommandText = "COMMIT TRANSACTION"
16471:      Komanda.ExecuteNonQuery()
16472:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2023.1.440.versiju")
16473:  End If
16474:  If Val(DatuIegūšana.GetAtslega("versija")) = 440 Then
16475:      Komanda.CommandText = "BEGIN TRANSACTION"
16476:      Komanda.ExecuteNonQuery()
16477:      DatuIevade.SetAtslega("frmpvn09_uzst01", "1")
16478:      DatuIevade.SetAtslega("versija", "442")
16479:      Komanda.CommandText = "COMMIT TRANSACTION"
16480:      Komanda.ExecuteNonQuery()
16481:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2023.1.442.versiju")
16482:  End If
16483:  If Val(DatuIegūšana.GetAtslega("versija")) = 442 Then
16484:      Komanda.CommandText = "BEGIN TRANSACTION"
16485:      Komanda.ExecuteNonQuery()
16487:      DatuIevade.SetAtslega("versija", "444")
16488:      Komanda.CommandText = "COMMIT TRANSACTION"
16489:      Komanda.ExecuteNonQuery()
16490:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2023.1.444.versiju")
16491:  End If
16492:  If Val(DatuIegūšana.GetAtslega("versija")) = 444 Then
16493:      Komanda.CommandText = "BEGIN TRANSACTION"
16494:      Komanda.ExecuteNonQuery()
16495:      DatuIevade.SetAtslega("versija", "446")
16496:      Komanda.CommandText = "COMMIT TRANSACTION"
16497:      Komanda.ExecuteNonQuery()
16498:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2023.1.446.versiju")
16499:  End If
16500:  If Val(DatuIegūšana.GetAtslega("versija")) = 446 Then
16501:      Komanda.CommandText = "BEGIN TRANSACTION"
16502:      Komanda.ExecuteNonQuery()
16503:      DatuIevade.SetAtslega("versija", "448")
16504:      Komanda.CommandText = "COMMIT TRANSACTION"
16505:      Komanda.ExecuteNonQuery()
16506:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2023.1.448.versiju")
16507:  End If
16508:  If Val(DatuIegūšana.GetAtslega("versija")) = 448 Then
16509:      Komanda.CommandText = "BEGIN TRANSACTION"
16510:      Komanda.ExecuteNonQuery()
16511:      DatuIevade.SetAtslega("versija", "450")
16512:      Komanda.CommandText = "COMMIT TRANSACTION"
16513:      Komanda.ExecuteNonQuery()
16514:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2023.1.450.versiju")
16515:  End If
16517:  If Val(DatuIegūšana.GetAtslega("versija")) = 450 Then
16518:      Komanda.CommandText = "BEGIN TRANSACTION"
16519:      Komanda.ExecuteNonQuery()
16520:      DatuIevade.SetAtslega("versija", "452")
16521:      Komanda.CommandText = "COMMIT TRANSACTION"
16522:      Komanda.ExecuteNonQuery()
16523:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2023.1.452.versiju")
16524:  End If
16525:  If Val(DatuIegūšana.GetAtslega("versija")) = 452 Then
16526:      Komanda.CommandText = "BEGIN TRANSACTION"
16527:      Komanda.ExecuteNonQuery()
16528:      DatuIevade.SetAtslega("versija", "454")
16529:      Komanda.CommandText = "COMMIT TRANSACTION"
16530:      Komanda.ExecuteNonQuery()
16531:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2023.1.454.versiju")
16532:  End If
16533:  If Val(DatuIegūšana.GetAtslega("versija")) = 454 Then
16534:      Komanda.CommandText = "BEGIN TRANSACTION"
16535:      Komanda.ExecuteNonQuery()
16536:      DatuIevade.SetAtslega("versija", "470")
16537:      Komanda.CommandText = "COMMIT TRANSACTION"
16538:      Komanda.ExecuteNonQuery()
16539:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2023.2.470.versiju")
16540:  End If
16541:  If Val(DatuIegūšana.GetAtslega("versija")) = 470 Then
16542:      Komanda.CommandText = "BEGIN TRANSACTION"
16543:      Komanda.ExecuteNonQuery()
16544:      DatuIevade.SetAtslega("versija", "472")
16545:      Komanda.CommandText = "COMMIT TRANSACTION"
16546:      Komanda.ExecuteNonQuery()
16547:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2023.2.472.versiju")
16548:  End If
16549:  If Val(DatuIegūšana.GetAtslega("versija")) = 472 Then
16550:      Komanda.CommandText = "BEGIN TRANSACTION"
16551:      Komanda.ExecuteNonQuery()
16552:      DatuIevade.SetAtslega("versija", "474")
16553:      Komanda.CommandText = "COMMIT TRANSACTION"
16554:      Komanda.ExecuteNonQuery()
16555:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2023.2.474.versiju")
16556:  End If
16557:  If Val(DatuIegūšana.GetAtslega("versija")) = 474 Then
16558:      Komanda.CommandText = "BEGIN TRANSACTION"
16559:      Komanda.ExecuteNonQuery()
16560:      DatuIevade.SetAtslega("versija", "478")
16561:      Komanda.CommandText = "COMMIT TRANSACTION"
16562:      Komanda.ExecuteNonQuery()
16563:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2023.3.478.versiju")
16564:  End If
16565:  If Val(DatuIegūšana.GetAtslega("versija")) = 478 Then
16566:      Komanda.CommandText = "BEGIN TRANSACTION"
16567:      Komanda.ExecuteNonQuery()
16568:      DatuIevade.SetAtslega("versija", "479")
16569:      DatuIevade.SetAtslega("versija1", "2023")
16570:      DatuIevade.SetAtslega("versija2", "3")
16571:      Komanda.CommandText = "COMMIT TRANSACTION"
16572:      Komanda.ExecuteNonQuery()
16573:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2023.3.479.versiju")
16574:  End If
16575:  If Val(DatuIegūšana.GetAtslega("versija")) = 479 Then
16576:      Komanda.CommandText = "BEGIN TRANSACTION"
16577:      Komanda.ExecuteNonQuery()
16578:      DatuIevade.SetAtslega("versija", "480")
16579:      DatuIevade.SetAtslega("versija1", "2023")
16580:      DatuIevade.SetAtslega("versija2", "3")
16581:      Komanda.CommandText = "COMMIT TRANSACTION"
16582:      Komanda.ExecuteNonQuery()
16583:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2023.3.480.versiju")
16584:  End If
16585:  If Val(DatuIegūšana.GetAtslega("versija")) = 480 Then
16586:      Komanda.CommandText = "BEGIN TRANSACTION"
16587:      Komanda.ExecuteNonQuery()
16588:      DatuIevade.SetAtslega("versija", "482")
16589:      DatuIevade.SetAtslega("versija1", "2023")
16590:      DatuIevade.SetAtslega("versija2", "3")
16591:      Komanda.CommandText = "ALTER TABLE Account ADD COLUMN Aktivs Integer NOT NULL"
16592:      Komanda.ExecuteNonQuery()
16593:      Komanda.CommandText = "UPDATE Account SET Aktivs = 1"
16594:      Komanda.ExecuteNonQuery()
16595:      Komanda.CommandText = "COMMIT TRANSACTION"
16596:      Komanda.ExecuteNonQuery()
16597:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2023.3.482.versiju")
16598:  End If
16599:  If Val(DatuIegūšana.GetAtslega("versija")) = 482 Then
16602:      DatuIevade.SetAtslega("versija", "484")
16603:      DatuIevade.SetAtslega("versija1", "2024")
16604:      DatuIevade.SetAtslega("versija2", "1")
16607:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2024.1.484.versiju")
16608:  End If
16610:  If Val(DatuIegūšana.GetAtslega("versija")) = 484 Then
16613:      DatuIevade.SetAtslega("versija", "486")
16614:      DatuIevade.SetAtslega("versija1", "2024")
16615:      DatuIevade.SetAtslega("versija2", "1")
16618:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2024.1.486.versiju")
16619:  End If
16620:  If Val(DatuIegūšana.GetAtslega("versija")) = 486 Then
16621:      DatuIevade.SetAtslega("versija", "488")
16624:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2024.1.488.versiju")
16625:  End If
16626:  If Val(DatuIegūšana.GetAtslega("versija")) = 488 Then
16627:      DatuIevade.SetAtslega("versija", "489")
16628:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2024.1.489.versiju")
16629:  End If
16630:  If Val(DatuIegūšana.GetAtslega("versija")) = 489 Then
16631:      DatuIevade.SetAtslega("versija", "490")
16632:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2024.1.490.versiju")
16633:  End If
16634:  If Val(DatuIegūšana.GetAtslega("versija")) = 490 Then
16635:      DatuIevade.SetAtslega("versija", "492")
16636:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2024.1.492.versiju")
16637:  End If
16638:  If Val(DatuIegūšana.GetAtslega("versija")) = 492 Then
16639:      DatuIevade.SetAtslega("versija", "494")
16640:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2024.1.494.versiju")
16641:  End If
16642:  If Val(DatuIegūšana.GetAtslega("versija")) = 494 Then
16643:      DatuIevade.SetAtslega("versija", "496")
16644:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2024.1.496.versiju")
16645:  End If
16646:  If Val(DatuIegūšana.GetAtslega("versija")) = 496 Then
16647:      DatuIevade.SetAtslega("versija", "498")
16648:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2024.1.498.versiju")
16649:  End If
16650:  If Val(DatuIegūšana.GetAtslega("versija")) = 498 Then
16651:      DatuIevade.SetAtslega("versija", "499")
16652:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2024.1.499.versiju")
16653:  End If
16654:  If Val(DatuIegūšana.GetAtslega("versija")) = 499 Then
16655:      DatuIevade.SetAtslega("versija", "500")
16656:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2024.1.500.versiju")
16657:  End If
16658:  If Val(DatuIegūšana.GetAtslega("versija")) = 500 Then
16659:      DatuIevade.SetAtslega("versija", "502")
16660:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2024.1.502.versiju")
16661:  End If
16662:  If Val(DatuIegūšana.GetAtslega("versija")) = 502 Then
16663:      DatuIevade.SetAtslega("versija", "504")
16664:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2024.1.504.versiju")
16665:  End If
16666:  If Val(DatuIegūšana.GetAtslega("versija")) = 504 Then
16667:      DatuIevade.SetAtslega("versija", "510")
16668:      DatuIevade.SetAtslega("versija1", "2024")
16669:      DatuIevade.SetAtslega("versija2", "2")
16670:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2024.2.510.versiju")
16671:  End If
16672:  If Val(DatuIegūšana.GetAtslega("versija")) = 510 Then
16673:      DatuIevade.SetAtslega("versija", "512")
16676:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2024.2.512.versiju")
16677:  End If
16678:  If Val(DatuIegūšana.GetAtslega("versija")) = 512 Then
16679:      DatuIevade.SetAtslega("versija", "514")
16680:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2024.2.514.versiju")
16681:  End If
16682:  If Val(DatuIegūšana.GetAtslega("versija")) = 514 Then
16683:      DatuIevade.SetAtslega("versija", "516")
16684:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2024.2.516.versiju")
16685:  End If
16686:  If Val(DatuIegūšana.GetAtslega("versija")) = 516 Then
16687:      DatuIevade.SetAtslega("versija", "518")
16688:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2024.2.518.versiju")
16689:  End If
16690:  If Val(DatuIegūšana.GetAtslega("versija")) = 518 Then
16691:      DatuIevade.SetAtslega("versija", "524")
16692:      DatuIevade.SetAtslega("versija1", "2025")
16693:      DatuIevade.SetAtslega("versija2", "1")
16694:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2025.1.524.versiju")
16695:  End If
16696:  If Val(DatuIegūšana.GetAtslega("versija")) = 524 Then
16697:      DatuIevade.SetAtslega("versija", "526")
16700:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2025.1.526.versiju")
16701:  End If
16702:  If Val(DatuIegūšana.GetAtslega("versija")) = 526 Then
16703:      DatuIevade.SetAtslega("versija", "528")
16708:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2025.1.528.versiju")
16709:  End If
16710:  If Val(DatuIegūšana.GetAtslega("versija")) = 528 Then
16711:      DatuIevade.SetAtslega("versija", "530")
16712:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2025.1.530.versiju")
16713:  End If
16714:  If Val(DatuIegūšana.GetAtslega("versija")) = 530 Then
16715:      DatuIevade.SetAtslega("versija", "532")
16716:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2025.1.532.versiju")
16717:  End If
16718:  If Val(DatuIegūšana.GetAtslega("versija")) = 532 Then
16719:      DatuIevade.SetAtslega("versija", "534")
16720:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2025.1.534.versiju")
16721:  End If
16722:  If Val(DatuIegūšana.GetAtslega("versija")) = 534 Then
16723:      DatuIevade.SetAtslega("versija", "536")
16724:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2025.1.536.versiju")
16725:  End If
16726:  If Val(DatuIegūšana.GetAtslega("versija")) = 536 Then
16727:      DatuIevade.SetAtslega("versija", "538")
16728:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2025.1.538.versiju")
16729:  End If
16730:  If Val(DatuIegūšana.GetAtslega("versija")) = 538 Then
16731:      DatuIevade.SetAtslega("versija", "540")
16732:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2025.1.540.versiju")
16733:  End If
16734:  If Val(DatuIegūšana.GetAtslega("versija")) = 540 Then
16735:      DatuIevade.SetAtslega("versija", "544")
16736:      DatuIevade.SetAtslega("versija1", "2025")
16737:      DatuIevade.SetAtslega("versija2", "2")
16738:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2025.2.544.versiju")
16739:  End If
16740:  If Val(DatuIegūšana.GetAtslega("versija")) = 544 Then
16746:      Komanda.CommandText = "BEGIN TRANSACTION" : Komanda.ExecuteNonQuery()
16741:      Komanda.CommandText = "ALTER TABLE Algassaraksts ADD COLUMN Sknauda Integer NOT NULL"
16742:      Komanda.ExecuteNonQuery()
16743:      Komanda.CommandText = "UPDATE Algassaraksts SET Sknauda = 0"
16744:      Komanda.ExecuteNonQuery()
16745:      DatuIevade.SetAtslega("versija", "546")
16747:      Komanda.CommandText = "COMMIT TRANSACTION" : Komanda.ExecuteNonQuery()
16748:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2025.2.546.versiju")
16749:  End If
16750:  If Val(DatuIegūšana.GetAtslega("versija")) = 546 Then
16751:      DatuIevade.SetAtslega("versija", "547")
16752:      DatuIevade.AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2025.2.547.versiju")
16753:  End If

20000:  Komanda.Dispose()
20001:  Return True

' This handler is reached through On Error GoTo from any failing statement after label 10. Erl()
' returns the most recent numeric label executed before the failure, so the value passed to
' ErrorSystem.Kluda points exactly at the failing statement only when that statement has its own
' label. An unlabelled statement reports the label before it: a failure on the For line of the 398
' step reports 16253, and one on the If line of the 346 step reports 15908. Give every new
' statement a number not used elsewhere in this function so the reported value stays unambiguous.
' ROLLBACK TRANSACTION undoes only the step whose BEGIN TRANSACTION ran last. Every earlier step
' was already committed and its new versija value stays stored, so the next call resumes at the
' step that failed instead of starting again from the lowest one. The handler has no Return, so
' the function ends with the default Boolean value False, the same result callers get from the two
' refusal paths near the top. Atb is not read on this path.
ErrorHandler:
26030:  Komanda.CommandText = "ROLLBACK TRANSACTION"
26031:  Komanda.ExecuteNonQuery()
26032:  Komanda.Dispose()
26040:  ErrorSystem.Kluda("cls_Zalktis_DB", "DBupdateMSAccess", Erl().ToString(), Err().Number.ToString(), Err().Source, Err().Description)
    End Function
#End Region


End Class
End Namespace
