''' <summary>
''' Keeps a most-recent-first list of up to ten database paths in the Recents array, loads it from
''' and saves it to the application's settings under section "Databases", and shows it in ten menu
''' items of pbfrmMenúGeneral. RecentsAnotarAlPrimer moves or inserts a path at the front, then
''' calls Desar and Mostrar so the stored settings and the menu follow at once. Pujar, Baixar and
''' Eliminar only rearrange the array, so callers must call Desar and Mostrar afterwards to store
''' and show the change. Carregar also reads the ObrirRecent setting into RecentObrir.
''' </summary>
Public Class clsRecentsMenú
    ''' <summary>
    ''' Slots 0 to 9, with slot 0 the most recent; an empty string marks an unused slot.
    ''' </summary>
    Public Recents(9) As String
    ''' <summary>
    ''' Set only by Carregar here, from the ObrirRecent setting.
    ''' </summary>
    Public RecentObrir As Boolean
    Public RecentsMax As Byte

    Public Sub RecentsAnotarAlPrimer(xCamí)
        ' --------------------------------
        ' Anota al primer lloc de la llista de reents la BBDD
        Dim i As Integer
        Dim n As Integer

        ' Mira si està
        Dim xEst As Boolean
        xEst = False

        i = 0
        ' Search ignores case; on a match i holds the matching slot, otherwise the loop ends with
        ' i at 10. An empty xCamí matches the first empty slot.
        Do Until i > 9
            If (UCase(xCamí) = UCase(Me.Recents(i))) Then
                xEst = True
                Exit Do
            End If
            i = i + 1
        Loop

        ' Not found: every entry moves down one place and the entry in slot 9 is dropped.
        If (xEst = False) Then
            ' Fa espai
            For n = 9 To 1 Step -1
                Me.Recents(n) = Me.Recents(n - 1)
            Next n
        Else
            ' Fa espai
            For n = i To 1 Step -1
                Me.Recents(n) = Me.Recents(n - 1)
            Next n
        End If

        ' Desa el primer
        Me.Recents(0) = xCamí

        ' Desa al Registre
        Call Me.Desar()

        ' Mostra al menú
        Call Me.Mostrar()
    End Sub

    Public Sub Carregar()
        ' ------------------
        ' Carrega la llista de recents
        Try
            ' A missing key counts as "Sí"; any stored value other than "Sí" sets RecentObrir to
            ' False.
            RecentObrir = (GetSetting(Application.ProductName, "Databases", "ObrirRecent", "Sí") = "Sí")
            ' Keys run Database, Database2 … Database10 for slots 0 to 9, the same keys Desar
            ' writes, so both lists must change together. A missing key gives an empty slot.
            Me.Recents(0) = GetSetting(Application.ProductName, "Databases", "Database", "") & ""
            Me.Recents(1) = GetSetting(Application.ProductName, "Databases", "Database2", "") & ""
            Me.Recents(2) = GetSetting(Application.ProductName, "Databases", "Database3", "") & ""
            Me.Recents(3) = GetSetting(Application.ProductName, "Databases", "Database4", "") & ""
            Me.Recents(4) = GetSetting(Application.ProductName, "Databases", "Database5", "") & ""
            Me.Recents(5) = GetSetting(Application.ProductName, "Databases", "Database6", "") & ""
            Me.Recents(6) = GetSetting(Application.ProductName, "Databases", "Database7", "") & ""
            Me.Recents(7) = GetSetting(Application.ProductName, "Databases", "Database8", "") & ""
            Me.Recents(8) = GetSetting(Application.ProductName, "Databases", "Database9", "") & ""
            Me.Recents(9) = GetSetting(Application.ProductName, "Databases", "Database10", "") & ""
        Catch ex As Exception
            ' On failure the slots read before the error keep their new values and the rest keep
            ' their old ones.
            MsgBox("Error carregant la llista de recents" & fCR(1) & ex.Message)
        End Try
    End Sub

    Public Sub Desar()
        ' ---------------
        ' Desa la llista de recents
        Try
            SaveSetting(Application.ProductName, "Databases", "Database", Me.Recents(0))
            SaveSetting(Application.ProductName, "Databases", "Database2", Me.Recents(1))
            SaveSetting(Application.ProductName, "Databases", "Database3", Me.Recents(2))
            SaveSetting(Application.ProductName, "Databases", "Database4", Me.Recents(3))
            SaveSetting(Application.ProductName, "Databases", "Database5", Me.Recents(4))
            SaveSetting(Application.ProductName, "Databases", "Database6", Me.Recents(5))
            SaveSetting(Application.ProductName, "Databases", "Database7", Me.Recents(6))
            SaveSetting(Application.ProductName, "Databases", "Database8", Me.Recents(7))
            SaveSetting(Application.ProductName, "Databases", "Database9", Me.Recents(8))
            SaveSetting(Application.ProductName, "Databases", "Database10", Me.Recents(9))
        Catch ex As Exception
            MsgBox("Error desant la llista de recents" & fCR(1) & ex.Message)
        End Try
    End Sub

    Public Sub Mostrar()
        ' ----------------
        ' Mostra la llista de recents
        Try
            With pbfrmMenúGeneral
                .mnuObrir1.Text = Me.Recents(0)
                ' An empty slot hides its menu item, so only filled slots appear.
                .mnuObrir1.Visible = (.mnuObrir1.Text <> "")

                .mnuObrir2.Text = Me.Recents(1)
                .mnuObrir2.Visible = (.mnuObrir2.Text <> "")

                .mnuObrir3.Text = Me.Recents(2)
                .mnuObrir3.Visible = (.mnuObrir3.Text <> "")

                .mnuObrir4.Text = Me.Recents(3)
                .mnuObrir4.Visible = (.mnuObrir4.Text <> "")

                .mnuObrir5.Text = Me.Recents(4)
                .mnuObrir5.Visible = (.mnuObrir5.Text <> "")

                .mnuObrir6.Text = Me.Recents(5)
                .mnuObrir6.Visible = (.mnuObrir6.Text <> "")

                .mnuObrir7.Text = Me.Recents(6)
                .mnuObrir7.Visible = (.mnuObrir7.Text <> "")

                .mnuObrir8.Text = Me.Recents(7)
                .mnuObrir8.Visible = (.mnuObrir8.Text <> "")

                .mnuObrir9.Text = Me.Recents(8)
                .mnuObrir9.Visible = (.mnuObrir9.Text <> "")

                .mnuObrir10.Text = Me.Recents(9)
                .mnuObrir10.Visible = (.mnuObrir10.Text <> "")
            End With
        Catch ex As Exception
            MsgBox("Error mostrant la llista de recents" & fCR(1) & ex.Message)
        End Try
    End Sub

    Public Sub Pujar(x As Byte)
        ' ---------------------------------
        ' Puja un element a la llista dels recents

        Dim T As String
        T = ""
        ' Slot 0 is already first and stays unchanged; x must not exceed 9, the top index of the
        ' array.
        If (x > 0) Then
            T = Me.Recents(x)
            Me.Recents(x) = Me.Recents(x - 1)
            Me.Recents(x - 1) = T
        End If
    End Sub

    Public Sub Baixar(x As Byte)
        ' ---------------------------------
        ' Baixa un element a la llista dels recents

        Dim T As String
        T = ""
        ' Slot 9, the last, cannot move down and stays unchanged.
        If (x < UBound(Me.Recents)) Then
            T = Me.Recents(x)
            Me.Recents(x) = Me.Recents(x + 1)
            Me.Recents(x + 1) = T
        End If
    End Sub

    Public Sub Eliminar(x As Byte)
        ' ------------------------------
        ' Elimina una fila del recent

        Dim i As Byte
        ' Entries after x move up one and the last slot is cleared. Example: x = 3 copies slots 4
        ' to 9 into 3 to 8 and sets slot 9 to "". With x = 9 the loop body does not run and only
        ' slot 9 is cleared.
        For i = x To UBound(Me.Recents) - 1
            Me.Recents(i) = Me.Recents(i + 1)
        Next i

        Me.Recents(UBound(Me.Recents)) = ""
    End Sub

End Class
