' Holds one ccBancs bank record in public fields keyed by BanCodi. Carregar reads the record
' through the read-only connection string, while Crear, Desar and Eliminar write through the
' normal one; each opens and disposes its own connection. EntraCodiNou asks the user for a new
' code in a modal dialog. HiHaCanvisPendents reloads the stored record into a second instance and
' builds a list of field differences in pbCanvisPendents, and xIBAN_4_4_4_2_10 formats the account
' parts for display. Carregar keeps the passed accounting object in ClsComptabilitat, whose Camí
' is shown in the error messages of Carregar, Desar and Eliminar.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb

Public Class clsGwBanc
	Public BanCodi As String
	Public BanNom As String
	Public BanRiscMaxim As Double
	Public BanCompte As String
	Public BanDescompte As String
	Public BanDiposit As String
	Public BanCCEntitat As String
	Public BanCCOficina As String
	Public BanCCControl As String
	Public BanCCCompte As String
    Public BanSufix As String
    Public BanIdentificadorSEPA As String
    Public BanIbanPrefix As String
    Public BanBIC As String
    ''' <summary>
    ''' Replaced by the object passed to Carregar; Desar and Eliminar read Camí from this field, not
    ''' from their own argument, when reporting errors.
    ''' </summary>
    Public ClsComptabilitat As New clsGwComptabilitat

#Region "Serveis del Banc CalvaNor"

    Public Sub Buidar()
		BanCodi = ""
		BanNom = ""
		BanRiscMaxim = 0
		BanCompte = ""
		BanDescompte = ""
		BanDiposit = ""
		BanCCEntitat = ""
		BanCCOficina = ""
		BanCCControl = ""
		BanCCCompte = ""
        BanSufix = ""
        BanIdentificadorSEPA = ""
        BanIbanPrefix = ""
        BanBIC = ""
    End Sub

    ''' <summary>
    ''' Buidar runs first, so the fields stay empty when xId is "" or no row matches, and no stale
    ''' values from an earlier load remain.
    ''' </summary>
    Public Sub Carregar(ByVal xClsComptabilitat As clsGwComptabilitat, ByVal xId As String)
        ' Copy data from a Banc record into class variables
        ' Col.locant els valors als camps de la taula

        Dim mRsD As DataRow
        Dim mSqlS As String
        Dim mDA As OleDbDataAdapter
        Dim mTaulaRegistre As DataTable
        Dim mConn As OleDbConnection

        Call Buidar()

        ClsComptabilitat = xClsComptabilitat


        If xId <> "" Then
            Try

                mConn = New OleDbConnection(ClsComptabilitat.CadenaConnexióReadOnly)
                mConn.Open()

                ' The positional ? placeholder is filled by the single parameter below; OleDb
                ' binds by position, so the name given to AddWithValue has no effect.
                mSqlS = "SELECT * FROM ccBancs WHERE BanCodi = ?"
                mDA = New OleDbDataAdapter(mSqlS, mConn)
                mDA.SelectCommand.Parameters.AddWithValue("?", xId)
                mTaulaRegistre = New DataTable
                mDA.Fill(mTaulaRegistre)


                ' Only the first matching row is used; with zero rows the fields keep the empty
                ' values set by Buidar.
                If mTaulaRegistre.Rows.Count > 0 Then
                    mRsD = mTaulaRegistre.Rows(0)
                    With mRsD
                        ' Concatenating with "" turns a DBNull column into an empty string before
                        ' Trim.
                        BanCodi = Trim(.Item("BanCodi") & "")
                        BanNom = Trim(.Item("BanNom") & "")
                        BanRiscMaxim = NullToZero(.Item("BanRiscMaxim"))
                        BanCompte = Trim(.Item("BanCompte") & "")
                        BanDescompte = Trim(.Item("BanDescompte") & "")
                        BanDiposit = Trim(.Item("BanDiposit") & "")
                        BanCCEntitat = Trim(.Item("BanCCEntitat") & "")
                        BanCCOficina = Trim(.Item("BanCCOficina") & "")
                        BanCCControl = Trim(.Item("BanCCControl") & "")
                        BanCCCompte = Trim(.Item("BanCCCompte") & "")
                        BanSufix = Trim(.Item("BanSufix") & "")
                        BanIdentificadorSEPA = Trim(.Item("BanIdentificadorSEPA") & "")
                        BanIbanPrefix = Trim(.Item("BanIbanPrefix") & "")
                        BanBIC = .Item("BanBIC") & ""

                    End With
                End If

                mTaulaRegistre.Dispose()
                mDA.Dispose()
                mConn.Close()
                mConn.Dispose()

            Catch ex As Exception
                MessageBox.Show("ERROR ClsGwBanc.Carregar (BanCodi = '" & xId & "')" & fCR(1) & ClsComptabilitat.Camí & fCR(2) & ex.Message)
            Finally
                If mTaulaRegistre IsNot Nothing Then mTaulaRegistre.Dispose()
                If mDA IsNot Nothing Then mDA.Dispose()
                If mConn IsNot Nothing Then mConn.Dispose()
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Inserts all fourteen fields as a new row and returns True only when exactly one row was
    ''' inserted; otherwise it shows a warning with code and name, or an error message if the
    ''' command throws.
    ''' </summary>
    Public Function Crear(ByVal xClsComptabilitat As clsGwComptabilitat) As Boolean
		Dim rc As Boolean = False
        Dim mConn As OleDbConnection
        Dim mSqlS As String
        Dim mDA As OleDbDataAdapter
        Dim mCmd As OleDbCommand
        Dim mRecordsAffected As Long
        Dim mError As String = ""


		Try
            mSqlS = "INSERT INTO ccBancs (BanCodi, BanNom, BanRiscMaxim, BanCompte, BanDescompte, BanDiposit , BanCCEntitat, BanCCOficina, BanCCControl, BanCCCompte, BanSufix, BanIdentificadorSEPA, BanIbanPrefix, BanBIC) VALUES (" &
					aSqlString(BanCodi, False) & ", " &
					aSqlString(BanNom, False) & ", " &
					aSqlPunt(BanRiscMaxim) & ", " &
					aSqlString(BanCompte, False) & ", " &
					aSqlString(BanDescompte, False) & ", " &
					aSqlString(BanDiposit, False) & ", " &
					aSqlString(BanCCEntitat, False) & ", " &
					aSqlString(BanCCOficina, False) & ", " &
					aSqlString(BanCCControl, False) & ", " &
					aSqlString(BanCCCompte, False) & ", " &
                    aSqlString(BanSufix, False) & ", " &
                    aSqlString(BanIdentificadorSEPA, False) & ", " &
                    aSqlString(BanIbanPrefix, False) & ", " &
                    aSqlString(BanBIC, False) & ")"

			mConn = New OleDbConnection(xClsComptabilitat.CadenaConnexió)
			mConn.Open()

			mDA = New OleDbDataAdapter
			mCmd = New OleDbCommand(mSqlS, mConn)

			mDA.InsertCommand = mCmd

			mRecordsAffected = mDA.InsertCommand.ExecuteNonQuery

			If mRecordsAffected = 1 Then

				rc = True

			Else
                mError = Trad(111, "ATENCIÓ !!") & fCR(1) &
                        Trad("No s'ha pogut crear el banc: {ES}No se ha podido crear el banco: ") &
                        BanCodi & " - " & BanNom
                MsgBox(mError, MsgBoxStyle.Exclamation)

                rc = False

            End If

			mDA.Dispose()
			mConn.Close()
			mConn.Dispose()

        Catch ex As Exception
            MsgBox("clsGWCCBanc.Crear" & fCR(1) &
                   Trad("Error intentant crear el banc: {ES}Error intentando crear el banco: ") &
                   BanCodi &
                   fCR(1) & ex.Message)
        Finally
            If mDA IsNot Nothing Then mDA.Dispose()
            If mConn IsNot Nothing Then mConn.Dispose()
        End Try

        Return rc

	End Function

    ''' <summary>
    ''' The WHERE clause uses the current BanCodi, so the row is found by its own code and the SET
    ''' of BanCodi writes back the same value; this method cannot move a record to a new code. It
    ''' returns True only when exactly one row changed.
    ''' </summary>
    Public Function Desar(ByVal xClsComptabilitat) As Boolean
		Dim rc As Boolean = False
        Dim mConn As OleDbConnection
		Dim mSqlS As String
		Dim mCmd As OleDbCommand
        Dim mRecordsAffected As Long

		Try

            mSqlS = "UPDATE ccBancs SET" &
                    " BanCodi = " & aSqlString(BanCodi, False) & "," &
                    " BanNom  = " & aSqlString(BanNom, False) & "," &
                    " BanRiscMaxim = " & aSqlPunt(BanRiscMaxim) & "," &
                    " BanCompte = " & aSqlString(BanCompte, False) & "," &
                    " BanDescompte = " & aSqlString(BanDescompte, False) & "," &
                    " BanDiposit = " & aSqlString(BanDiposit, False) & "," &
                    " BanCCEntitat = " & aSqlString(BanCCEntitat, False) & "," &
                    " BanCCOficina  = " & aSqlString(BanCCOficina, False) & "," &
                    " BanCCControl  = " & aSqlString(BanCCControl, False) & "," &
                    " BanCCCompte  = " & aSqlString(BanCCCompte, False) & "," &
                    " BanSufix = " & aSqlString(BanSufix, False) & "," &
                    " BanIdentificadorSEPA = " & aSqlString(BanIdentificadorSEPA, False) & "," &
                    " BanIbanPrefix = " & aSqlString(BanIbanPrefix, False) & "," &
                    " BanBIC  = " & aSqlString(BanBIC, False) &
                    " Where BanCodi = " & aSqlString(BanCodi, False)

            mConn = New OleDbConnection(xClsComptabilitat.CadenaConnexió)
			mConn.Open()

			mCmd = New OleDbCommand(mSqlS, mConn)

			' When no row has this BanCodi, the count is 0 and the warning branch runs.
			mRecordsAffected = mCmd.ExecuteNonQuery()

			If mRecordsAffected = 1 Then

				rc = True

			Else
                Dim sMsg = Trad(111, "ATENCIÓ !!") & fCR(1) &
                       Trad("No s'ha pogut desar el banc: {ES}No se ha podido guardar el banco: ") &
                       BanCodi & " - " & BanNom
                MsgBox(sMsg, MsgBoxStyle.Exclamation)

                rc = False

            End If

			mConn.Close()
			mConn.Dispose()

		Catch ex As Exception
            MessageBox.Show("ERROR ClsGwBanc.Desar (BanCodi = '" & BanCodi & "')" & fCR(1) & ClsComptabilitat.Camí & fCR(2) & ex.Message)
        Finally
            If mConn IsNot Nothing Then mConn.Dispose()
        End Try

        Return rc
	End Function

	''' <summary>
	''' Deletes by BanCodi through a positional parameter; any positive affected count is success,
	''' and 0 rows shows a warning with code and name.
	''' </summary>
	Public Function Eliminar(ByVal xClsComptabilitat As clsGwComptabilitat) As Boolean
		Dim rc As Boolean = False
        Dim mConn As OleDbConnection
        Dim mSqlS As String
        Dim mCmd As OleDbCommand
        Dim mRecordsAffected As Integer

        Dim mError As String = ""

        Try

            mConn = New OleDbConnection(xClsComptabilitat.CadenaConnexió)
			mConn.Open()

			mSqlS = "Delete From ccBancs Where BanCodi = ?"
			mCmd = New OleDbCommand(mSqlS, mConn)
			' If(BanCodi, "") sends an empty string instead of Nothing when the field was never
			' set.
			mCmd.Parameters.AddWithValue("?", If(BanCodi, ""))
			mRecordsAffected = mCmd.ExecuteNonQuery()

			If mRecordsAffected > 0 Then
				rc = True
            Else
                mError = Trad(111, "ATENCIÓ !!") & fCR(1) &
                        Trad("No s'ha pogut eliminar la fitxa del banc: {ES}No se ha podido eliminar la ficha del banco: ") &
                        BanCodi & " - " & BanNom
                MsgBox(mError, MsgBoxStyle.Exclamation)

                rc = False

            End If

			mConn.Close()
			mConn.Dispose()


        Catch ex As Exception
            MsgBox("ERROR ClsGwBanc.Eliminar (BanCodi = '" & BanCodi & "')" & fCR(1) & ClsComptabilitat.Camí & fCR(2) & ex.Message)
        Finally
            If mConn IsNot Nothing Then mConn.Dispose()
        End Try

        Return rc
    End Function

    ''' <summary>
    ''' Returns whatever pbTriat holds once the modal dialog closes; it is cleared first, so a
    ''' dialog closed without a choice yields "".
    ''' </summary>
    Public Function EntraCodiNou() As String
        Dim rc As String
        Dim mFrmEntraCodi As frmEntraCodi
        mFrmEntraCodi = New frmEntraCodi

        rc = ""
        pbTriat = ""
        With mFrmEntraCodi
            .txtCodi.Text = ""
            .txtCodi.MaxLength = 4
            ' Narrows the text box to four tenths of its width and centres it; e.g. a 200-wide box
            ' in a 400-wide form becomes 80 wide with Left = 160.
            .txtCodi.Width = .txtCodi.Width / 10 * 4
            .txtCodi.Left = (mFrmEntraCodi.Width - .txtCodi.Width) / 2
            .lblAvís.Text = Trad("Entreu un nou codi de 4 caracters per al nou banc{ES}Entre un nuevo código de 4 caracteres para el nuevo banco",, True)
        End With
        mFrmEntraCodi.ShowDialog()
        rc = pbTriat
        Return rc
    End Function

    ''' <summary>
    ''' Reloads the stored record for the current BanCodi into a fresh instance and appends one line
    ''' per differing field as "label: stored / current". Returns True when at least one line was
    ''' written. If no stored row exists, the loaded copy is empty, so every non-empty current
    ''' field, the code included, counts as changed.
    ''' </summary>
    Public Function HiHaCanvisPendents(ByVal xClsComptabilitat As clsGwComptabilitat) As Boolean

        Dim rc As Boolean = False
        Dim mClsBanc As New clsGwBanc
        Dim mCadena1 As String
        Dim mCadena2 As String

        pbCanvisPendents = ""

        With mClsBanc
            .Carregar(xClsComptabilitat, BanCodi)

            If .BanCodi <> BanCodi Then pbCanvisPendents = pbCanvisPendents & Trad(22, "Codi") & ":  " & .BanCodi & " / " & BanCodi & fCR(1)

            If .BanNom <> BanNom Then pbCanvisPendents = pbCanvisPendents & Trad(29, "Nom") & ":  " & .BanNom & " / " & BanNom & fCR(1)
            If .BanRiscMaxim <> BanRiscMaxim Then pbCanvisPendents = pbCanvisPendents & Trad("Màxim descompte autoritzat{ES}Máximo descuento autorizado") & ":  " & .BanRiscMaxim & " / " & BanRiscMaxim & fCR(1)
            If .BanCompte <> BanCompte Then pbCanvisPendents = pbCanvisPendents & Trad("Codi comptable{ES}Código contable") & ":  " & .BanCompte & " / " & BanCompte & fCR(1)
            If .BanDescompte <> BanDescompte Then pbCanvisPendents = pbCanvisPendents & Trad("Compte de descompte{ES}Cuenta de descuento") & ":  " & .BanDescompte & " / " & BanDescompte & fCR(1)
            If .BanDiposit <> BanDiposit Then pbCanvisPendents = pbCanvisPendents & Trad("Compte de dipòsit{ES}Cuenta de depósito") & ":  " & .BanDiposit & " / " & BanDiposit & fCR(1)

            ' The IBAN prefix and the four account parts are compared as a single joined string,
            ' so moving characters between parts is not counted: entity "123" with office "45"
            ' equals entity "12" with office "345".
            mCadena1 = .BanIbanPrefix & .BanCCEntitat & .BanCCOficina & .BanCCControl & .BanCCCompte
            mCadena2 = BanIbanPrefix & BanCCEntitat & BanCCOficina & BanCCControl & BanCCCompte
            If mCadena1 <> mCadena2 Then pbCanvisPendents = pbCanvisPendents & "IBAN:  " & mCadena1 & " / " & mCadena2 & fCR(1)
            If .BanSufix <> BanSufix Then pbCanvisPendents = pbCanvisPendents & Trad("Sufix Norma 19/58 AEB{ES}Sufijo Norma 19/58 AEB") & ":  " & .BanSufix & " / " & BanSufix & fCR(1)

            If .BanIdentificadorSEPA <> BanIdentificadorSEPA Then pbCanvisPendents = pbCanvisPendents & "Identif.SEPA:  " & .BanIdentificadorSEPA & " / " & BanIdentificadorSEPA & fCR(1)
            If .BanBIC <> BanBIC Then pbCanvisPendents = pbCanvisPendents & "BIC:  " & .BanBIC & " / " & BanBIC & fCR(1)

            rc = (pbCanvisPendents <> "")

        End With

        Return rc

    End Function


    ''' <summary>
    ''' Each part is padded with "?" and cut to 4, 4, 4, 2 and 10 characters, giving 28 characters
    ''' with the spaces; e.g. a prefix "ES9" becomes "ES9?", and an entity "00491" becomes "0049".
    ''' </summary>
    Public Function xIBAN_4_4_4_2_10() As String
        Return Left(BanIbanPrefix & "????", 4) & " " & Left(BanCCEntitat & "????", 4) & " " & Left(BanCCOficina & "????", 4) & " " & Left(BanCCControl & "??", 2) & " " & Left(BanCCCompte & "??????????", 10)
    End Function

#End Region

End Class
