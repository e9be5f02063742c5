''' <summary>
''' Keeps a private working copy of an Access database for the program and gives typed access to its
''' tables. CreaDbTemporal copies a model file into the temp folder and builds the connection
''' string. ObrirConnexió and TancarConnexió manage the single shared OleDb connection that every
''' command uses. Each table has a trio of public fields (an adapter, a DataTable and a row), and
''' the methods replace the adapter and table, which callers then read. Most loaders fill the
''' DataTable, set an in-memory primary key and attach command-builder commands, while most
''' AddRecord methods run literal INSERT statements on the connection. CreaDbTemporal must run first
''' so that Camí and CadenaConnexió are set.
''' </summary>
Public Class clsGwWork

    ''' <summary>
    ''' Set by CreaDbTemporal and rebuilt by ImportacióComptes_Refrescar from Camí; ObrirConnexió
    ''' reads it whenever it has to create a new connection object.
    ''' </summary>
    Public CadenaConnexió As String 'cadena de connexió a la base de dades
    ''' <summary>
    ''' Empty until CreaDbTemporal makes the copy, which then holds the full temp path;
    ''' CreaDbTemporal resets it to empty when creation fails, so a later call tries again.
    ''' </summary>
    Public Camí As String 'camí base de dades temporal

    ''' <summary>
    ''' ObrirConnexió replaces this object on every call unless it is already open.
    ''' </summary>
    Public Connexió As OleDb.OleDbConnection

    ''' <summary>
    ''' Each table has a trio of public fields: an adapter, a DataTable and a row. The loading
    ''' methods assign a new adapter and usually a new DataTable on every call, so a reference a
    ''' caller took to an earlier table object keeps the rows it had then.
    ''' </summary>
    Public BalSumComparAdapter As OleDb.OleDbDataAdapter
    Public BalSumComparTable As DataTable
    Public BalSumComparRow As DataRow

    Public BalOficialAdapter As OleDb.OleDbDataAdapter
    Public BalOficialTable As DataTable
    Public BalOficialRow As DataRow

    ''' <summary>
    ''' Holds a second, filtered view of the same BalOficial database table as the BalOficial trio,
    ''' loaded by BalOficialDetall_Obrir.
    ''' </summary>
    Public BalOficialDetallAdapter As OleDb.OleDbDataAdapter
    Public BalOficialDetallTable As DataTable
    Public BalOficialDetallRow As DataRow

    Public BalOficialNoCompatAdapter As OleDb.OleDbDataAdapter
    Public BalOficialNoCompatTable As DataTable
    Public BalOficialNoCompatRow As DataRow

    Public BalOficialIncidènciaAdapter As OleDb.OleDbDataAdapter
    Public BalOficialIncidènciaTable As DataTable
    Public BalOficialIncidènciaRow As DataRow

    Public CarComprovSaldosAdapter As OleDb.OleDbDataAdapter
    Public CarComprovSaldosTable As DataTable
    Public CarComprovSaldosRow As DataRow

    Public CostosExplotacióAdapter As OleDb.OleDbDataAdapter
    Public CostosExplotacióTable As DataTable
    Public CostosExplotacióRow As DataRow

    Public CP2GW_ComptesAdapter As OleDb.OleDbDataAdapter
    Public CP2GW_ComptesTable As DataTable
    Public CP2GW_ComptesRow As DataRow

    Public CP2GW_DiariAdapter As OleDb.OleDbDataAdapter
    Public CP2GW_DiariTable As DataTable
    Public CP2GW_DiariRow As DataRow

    ''' <summary>
    ''' The Diari trio names its adapter DiariAdapt; Diari_BuidariObrir is the method that assigns
    ''' it.
    ''' </summary>
    Public DiariAdapt As OleDb.OleDbDataAdapter
    Public DiariTable As DataTable
    Public DiariRow As DataRow

    ''' <summary>
    ''' Shared by EstruBalDet and AmortDetall: AmortDetall_BuidariObrir assigns these same fields,
    ''' so after both methods have run they point at whichever table was opened last.
    ''' </summary>
    Public EstruBalDetAdapter As OleDb.OleDbDataAdapter
    Public EstruBalDetTable As DataTable
    Public EstruBalDetRow As DataRow

    Public EstruBalDetCAdapter As OleDb.OleDbDataAdapter
    Public EstruBalDetCTable As DataTable
    Public EstruBalDetCRow As DataRow

    Public EstruBalIncidAdapter As OleDb.OleDbDataAdapter
    Public EstruBalIncidTable As DataTable
    Public EstruBalIncidRow As DataRow

    Public ExtracteAdapter As OleDb.OleDbDataAdapter
    Public ExtracteTable As DataTable
    Public ExtracteRow As DataRow

    Public ImportacióTxtAdapter As OleDb.OleDbDataAdapter
    Public ImportacióTxtTable As DataTable
    Public ImportacióTxtRow As DataRow

    Public ImportacióComptesAdapter As OleDb.OleDbDataAdapter
    Public ImportacióComptesTable As DataTable
    Public ImportacióComptesRow As DataRow

    Public RelacDespesesAdapter As OleDb.OleDbDataAdapter
    Public RelacDespesesTable As DataTable
    Public RelacDespesesRow As DataRow

    Public ResCliProNetAdapter As OleDb.OleDbDataAdapter
    Public ResCliProNetTable As DataTable
    Public ResCliProNetRow As DataRow

    ''' <summary>
    ''' ResCliPro_BuidariObrir only empties the database table and assigns neither this adapter nor
    ''' this table.
    ''' </summary>
    Public ResCliProAdapter As OleDb.OleDbDataAdapter
    Public ResCliProTable As DataTable
    Public ResCliProRow As DataRow

    ''' <summary>
    ''' Returns True when a temporary database path is ready, whether this call made it or an
    ''' earlier call left it in place. Returns False only when the copy or the status update throws,
    ''' after a message has been shown.
    ''' </summary>
    Public Function CreaDbTemporal() As Boolean

        Dim Creada As Boolean = False

        ' Declared outside the Try so the Catch can include the model path in its message.
        Dim Origen As String = ""

        Try

            ' A non-empty Camí means an earlier call already made the copy. In that case nothing
            ' is copied again and CadenaConnexió is left as it was.
            If Camí = "" Then

                Origen = Application.StartupPath & "\GwWork.gw"

                ' Randomize seeds Rnd from the system timer, so separate runs of the program pick
                ' different names.
                Randomize()
                ' Rnd returns a value in [0,1), so the number is an integer from 1 to 999999. For
                ' example, Rnd = 0.5 gives Int(499999.5 + 1) = 500000 and the name
                ' "GW500000tmp.mdb".
                Camí = "GW" & Int((999999 * Rnd()) + 1) & "tmp.mdb"
                Camí = System.IO.Path.Combine(System.IO.Path.GetTempPath, Camí)
                ' File.Copy without the overwrite flag throws IOException if a file with this name
                ' already exists or the model file is missing from the application folder; the
                ' Catch reports either case.
                System.IO.File.Copy(Origen, Camí)

                ' Shows the temp path in the status strip of pbfrmMenúGeneral. Refresh repaints
                ' the form so the text appears at once while work continues.
                pbfrmMenúGeneral.ToolStripTmpFile.Text = "Tmp: " & Camí
                pbfrmMenúGeneral.Refresh()

                ' les seguretats de Windows 7 no admeten una altre ubicació que la directori d'usuari
                CadenaConnexió = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Camí & ";Jet OLEDB:Database Password=;"

                Creada = True

            Else

                ' si ja està creada és perquè estem mantenint la base de dades oberta
                Creada = True

            End If

        Catch ex As Exception

            ' The message lists both the model path and the destination, so a failed copy can be
            ' traced to either side.
            MessageBox.Show("ERROR Creant la base de dades temporal " _
                            & fCR(1) & "model: " & Origen _
                            & fCR(1) & "destinació: " & Camí _
                            & fCR(1) & ex.Message)
            ' Camí was set to the destination before the copy was attempted, so it is cleared
            ' here. Otherwise the next call would treat the failed copy as an existing database
            ' and skip creating it.
            Camí = ""

        End Try

        Return Creada

    End Function

    ''' <summary>
    ''' Empties the AmortDetall table and leaves the EstruBalDet adapter and table fields pointing
    ''' at it, with the columns loaded, key ACId set and no rows. The return type is Object, holding
    ''' True or False.
    ''' </summary>
    Public Function AmortDetall_BuidariObrir()

        Dim Sql As String

        Dim Reg As Long

        AmortDetall_BuidariObrir = False

        Sql = "Select * From AmortDetall"

        Try

            ' When the connection cannot be opened, ObrirConnexió has already shown its own
            ' message and this function returns False.
            If ObrirConnexió() = False Then Exit Function

            EstruBalDetAdapter = New OleDb.OleDbDataAdapter(Sql, Connexió)

            ' Only an UpdateCommand is taken from the builder. The builder reads key information
            ' from the database and throws if the select has no key column; that error lands in
            ' the Catch.
            Dim cb As OleDb.OleDbCommandBuilder = New OleDb.OleDbCommandBuilder(EstruBalDetAdapter)
            EstruBalDetAdapter.UpdateCommand = cb.GetUpdateCommand

            ' A parameterless delete of the whole table. It is stored as the adapter's
            ' DeleteCommand and run directly below, not once per row.
            Dim oComando As New OleDb.OleDbCommand("Delete From AmortDetall", Connexió)
            EstruBalDetAdapter.DeleteCommand = oComando

            EstruBalDetTable = New DataTable

            ' Fill creates the DataTable's columns from the select, so the key column can be
            ' looked up by name right after.
            EstruBalDetAdapter.Fill(EstruBalDetTable)

            ' Definim la clau pimària de la taula
            Dim pKey(0) As DataColumn
            With EstruBalDetTable
                ' With a PrimaryKey set, Rows.Find works on ACId, and adding a row whose ACId
                ' already exists throws ConstraintException.
                pKey(0) = .Columns("ACId")
                .PrimaryKey = pKey
            End With

            ' Removes every row of the database table; Reg receives the count, for example 12 if
            ' the table held 12 rows.
            Reg = EstruBalDetAdapter.DeleteCommand.ExecuteNonQuery

            EstruBalDetAdapter.Update(EstruBalDetTable)

            EstruBalDetTable.AcceptChanges()

            ' Clear drops the rows loaded before the delete but keeps the columns and key. The
            ' in-memory table then matches the empty database table and is ready for new rows.
            EstruBalDetTable.Clear()

            AmortDetall_BuidariObrir = True

        Catch ex As Exception

            MessageBox.Show("ERROR buidant la taula 'AmortDetall' de la base de dades temporal" _
                        & fCR(1) & Camí _
                        & fCR(1) & ex.Message)

        End Try

        Return AmortDetall_BuidariObrir

    End Function

    ''' <summary>
    ''' Deletes all rows of BalOficial without loading anything; BalOficialTable keeps whatever it
    ''' held before.
    ''' </summary>
    Public Function BalOficial_Buidar() As Boolean

        Dim Sql As String

        Dim Reg As Long

        BalOficial_Buidar = False

        Sql = "Select * From BalOficial"

        Try

            If ObrirConnexió() = False Then Exit Function

            ' A fresh adapter replaces BalOficialAdapter, so the commands set by an earlier
            ' BalOficial_Buidar_io_Obrir are gone and this adapter holds only the delete.
            BalOficialAdapter = New OleDb.OleDbDataAdapter(Sql, Connexió)

            Dim oComando As New OleDb.OleDbCommand("Delete From BalOficial", Connexió)
            BalOficialAdapter.DeleteCommand = oComando

            Reg = BalOficialAdapter.DeleteCommand.ExecuteNonQuery

            BalOficial_Buidar = True

        Catch ex As Exception

            MessageBox.Show("ERROR buidant la taula 'BalOficial' de la base de dades temporal" _
                        & fCR(1) & Camí _
                        & fCR(1) & ex.Message)

        End Try

        Return BalOficial_Buidar

    End Function

    ''' <summary>
    ''' Optionally empties BalOficial, then loads it into BalOficialTable in BOId, BOOrdre,
    ''' BODescripció order. The builder's insert, update and delete commands are attached, so edits
    ''' to the table can be written back with BalOficialAdapter.Update.
    ''' </summary>
    Public Function BalOficial_Buidar_io_Obrir(xBuidar As Boolean) As Boolean

        Dim Sql As String

        Dim Reg As Long

        BalOficial_Buidar_io_Obrir = False

        Sql = "Select * From BalOficial Order by BOId, BOOrdre, BODescripció"

        Try

            If ObrirConnexió() = False Then Exit Function

            BalOficialAdapter = New OleDb.OleDbDataAdapter(Sql, Connexió)

            ' The manual delete must run before the builder commands are assigned below, because
            ' GetDeleteCommand then overwrites DeleteCommand with a per-row delete.
            If xBuidar = True Then

                Dim oComando As New OleDb.OleDbCommand("Delete From BalOficial", Connexió)
                BalOficialAdapter.DeleteCommand = oComando

                Reg = BalOficialAdapter.DeleteCommand.ExecuteNonQuery

            End If

            ' The generated commands identify rows by their key values, so BalOficial needs a
            ' primary or unique key in the database. Without one the builder throws and the Catch
            ' reports it.
            Dim cb As OleDb.OleDbCommandBuilder = New OleDb.OleDbCommandBuilder(BalOficialAdapter)
            BalOficialAdapter.InsertCommand = cb.GetInsertCommand
            BalOficialAdapter.UpdateCommand = cb.GetUpdateCommand
            BalOficialAdapter.DeleteCommand = cb.GetDeleteCommand

            BalOficialTable = New DataTable

            BalOficialAdapter.Fill(BalOficialTable)

            ' Definim la clau pimària de la taula
            Dim pKey(2) As DataColumn
            With BalOficialTable
                ' The three-column key follows the sort order. Two rows that share all three
                ' values cannot both be in the table, and Rows.Find takes an array of three values
                ' in this order.
                pKey(0) = .Columns("BOId")
                pKey(1) = .Columns("BOOrdre")
                pKey(2) = .Columns("BODescripció")
                .PrimaryKey = pKey
            End With

            BalOficial_Buidar_io_Obrir = True

        Catch ex As Exception

            MessageBox.Show("ERROR obrint la taula 'BalOficial' de la base de dades temporal" _
                        & fCR(1) & Camí _
                        & fCR(1) & ex.Message)

        End Try

        Return BalOficial_Buidar_io_Obrir

    End Function

    ''' <summary>
    ''' Loads only the BalOficial rows whose BONivell is 9 into a separate trio. It has its own
    ''' insert, update and delete commands and the same three-column key, so these rows can be
    ''' edited apart from BalOficialTable.
    ''' </summary>
    Public Function BalOficialDetall_Obrir() As Boolean

        Dim Sql As String

        BalOficialDetall_Obrir = False

        Sql = "Select * from BalOficial Where BONivell=9"

        Try

            ' Uses Connexió as it stands, without calling ObrirConnexió, so a connection object
            ' must already exist from an earlier call. Fill opens a closed connection for the call
            ' and closes it again; a Nothing connection makes Fill throw into the Catch.
            BalOficialDetallAdapter = New OleDb.OleDbDataAdapter(Sql, Connexió)

            Dim cb As OleDb.OleDbCommandBuilder = New OleDb.OleDbCommandBuilder(BalOficialDetallAdapter)
            BalOficialDetallAdapter.InsertCommand = cb.GetInsertCommand
            BalOficialDetallAdapter.UpdateCommand = cb.GetUpdateCommand
            BalOficialDetallAdapter.DeleteCommand = cb.GetDeleteCommand

            BalOficialDetallTable = New DataTable

            BalOficialDetallAdapter.Fill(BalOficialDetallTable)

            ' Definim la clau pimària de la taula
            Dim pKey(2) As DataColumn
            With BalOficialDetallTable
                pKey(0) = .Columns("BOId")
                pKey(1) = .Columns("BOOrdre")
                pKey(2) = .Columns("BODescripció")
                .PrimaryKey = pKey
            End With

            BalOficialDetall_Obrir = True

        Catch ex As Exception

            MessageBox.Show("ERROR buidant la taula 'BalOficial (Detall)' de la base de dades temporal" _
                        & fCR(1) & Camí _
                        & fCR(1) & ex.Message)

        End Try

        Return BalOficialDetall_Obrir

    End Function

    ''' <summary>
    ''' Empties BalOficialIncidència and sets up its adapter and an empty table, with no key and no
    ''' builder commands. Rows are written with BalOficialIncidència_AddRecord and read back with
    ''' BalOficialIncidència_Refrescar. Returns an Object holding True or False.
    ''' </summary>
    Public Function BalOficialIncidència_BuidariObrir()

        Dim Sql As String

        Dim Reg As Long

        BalOficialIncidència_BuidariObrir = False

        Try

            If ObrirConnexió() = False Then Exit Function

            ' The delete runs before the fill, so the table comes back with its columns and no
            ' rows.
            Dim oComando As New OleDb.OleDbCommand("Delete From BalOficialIncidència", Connexió)
            Reg = oComando.ExecuteNonQuery()

            Sql = "Select * From BalOficialIncidència Order by BOInCompte"
            BalOficialIncidènciaAdapter = New OleDb.OleDbDataAdapter(Sql, Connexió)

            BalOficialIncidènciaTable = New DataTable

            BalOficialIncidènciaAdapter.Fill(BalOficialIncidènciaTable)

            BalOficialIncidència_BuidariObrir = True

        Catch ex As Exception

            ' The message names the class and, through reflection, the current method, instead of
            ' a fixed text.
            MsgBox("clsGwWork  " & System.Reflection.MethodInfo.GetCurrentMethod.Name _
                   & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)

        End Try

        Return BalOficialIncidència_BuidariObrir

    End Function

    ''' <summary>
    ''' Inserts one row straight into the database and returns the number of rows affected: 1 on
    ''' success, 0 when the insert throws. BalOficialIncidènciaTable is not changed;
    ''' BalOficialIncidència_Refrescar reloads it.
    ''' </summary>
    Public Function BalOficialIncidència_AddRecord(xBOInCompte As String, xBOInSituació As String, xBOInDescripció As String, xBOInSaldo As Double,
                                      xBOInDirQuants As Integer, xBOInDirQuantsPos As Integer, xBOInDirQuantsNeg As Integer, xBOInDirCodisRM As String)

        Dim Reg As Integer = 0

        BalOficialIncidència_AddRecord = Reg

        Try

            ' Each value becomes SQL text through aSqlString or aSqlPunt and is concatenated in
            ' the same order as the column list. A column added to one list must be added at the
            ' same position in the other.
            Dim Sql As String = "Insert Into BalOficialIncidència (" _
                                & "BOInCompte, " _
                                & " BOInSituació, " _
                                & " BOInDescripció, " _
                                & " BOInSaldo, " _
                                & " BOInDirQuants, " _
                                & " BOInDirQuantsPos, " _
                                & " BOInDirQuantsNeg, " _
                                & " BOInDirCodisRM" _
                                & ") Values (" _
                                &   aSqlString(xBOInCompte, False) & ", " _
                                &   aSqlString(xBOInSituació, False) & ", " _
                                &   aSqlString(xBOInDescripció, False) & ", " _
                                &   aSqlPunt(xBOInSaldo) & ", " _
                                &   aSqlPunt(xBOInDirQuants) & ", " _
                                &   aSqlPunt(xBOInDirQuantsPos) & ", " _
                                &   aSqlPunt(xBOInDirQuantsNeg) & ", " _
                                &   aSqlString(xBOInDirCodisRM, False) _
                                & " )"

            Dim oComando As New OleDb.OleDbCommand(Sql, Connexió)

            ' Needs BalOficialIncidènciaAdapter to exist, from BalOficialIncidència_BuidariObrir
            ' or _Refrescar. If it is Nothing, this assignment throws and 0 is returned.
            BalOficialIncidènciaAdapter.InsertCommand = oComando
            Reg = BalOficialIncidènciaAdapter.InsertCommand.ExecuteNonQuery()

        Catch ex As Exception

            MsgBox("clsGwWork  " & System.Reflection.MethodInfo.GetCurrentMethod.Name _
                       & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)

        End Try

        Return Reg

    End Function

    ''' <summary>
    ''' Reloads BalOficialIncidència into the existing table, so rows inserted by
    ''' BalOficialIncidència_AddRecord become visible. The select has no Order by, unlike the one in
    ''' BalOficialIncidència_BuidariObrir.
    ''' </summary>
    Public Function BalOficialIncidència_Refrescar()

        Dim Sql As String

        BalOficialIncidència_Refrescar = False

        Sql = "Select * From BalOficialIncidència"

        Try

            If ObrirConnexió() = False Then Exit Function

            ' The new adapter has no insert command; BalOficialIncidència_AddRecord sets its own
            ' on each call.
            BalOficialIncidènciaAdapter = New OleDb.OleDbDataAdapter(Sql, Connexió)

            ' Fill goes into the table already held, and that table has no primary key, so rows
            ' would be appended rather than merged. The table is cleared first so rows are not
            ' loaded twice. BalOficialIncidènciaTable must exist, which
            ' BalOficialIncidència_BuidariObrir provides.
            BalOficialIncidènciaTable.Clear()
            BalOficialIncidènciaAdapter.Fill(BalOficialIncidènciaTable)

            BalOficialIncidència_Refrescar = True

        Catch ex As Exception

            MsgBox("clsGwWork  " & System.Reflection.MethodInfo.GetCurrentMethod.Name _
                       & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)

        End Try

        Return BalOficialIncidència_Refrescar

    End Function

    ''' <summary>
    ''' Optionally empties BalOficialNoCompatibles, then loads it ordered by BONCModCompte with
    ''' builder insert and update commands. No DeleteCommand is attached, so rows removed from the
    ''' table cannot be written back through this adapter.
    ''' </summary>
    Public Function BalOficialNoCompat_Buidar_io_Obrir(xBuidar As Boolean) As Boolean

        Dim Sql As String

        Dim Reg As Long

        BalOficialNoCompat_Buidar_io_Obrir = False

        Sql = "Select * From BalOficialNoCompatibles Order by BONCModCompte"

        Try

            If ObrirConnexió() = False Then Exit Function

            ' The delete runs before the adapter is created and filled, so a True argument yields
            ' an empty table with columns only.
            If xBuidar = True Then
                Dim oComando As New OleDb.OleDbCommand("Delete From BalOficialNoCompatibles", Connexió)
                Reg = oComando.ExecuteNonQuery()
            End If

            BalOficialNoCompatAdapter = New OleDb.OleDbDataAdapter(Sql, Connexió)
            BalOficialNoCompatTable = New DataTable
            BalOficialNoCompatAdapter.Fill(BalOficialNoCompatTable)

            Dim cb As OleDb.OleDbCommandBuilder = New OleDb.OleDbCommandBuilder(BalOficialNoCompatAdapter)
            BalOficialNoCompatAdapter.InsertCommand = cb.GetInsertCommand
            BalOficialNoCompatAdapter.UpdateCommand = cb.GetUpdateCommand

            ' Definim la clau pimària de la taula
            Dim pKey(0) As DataColumn
            With BalOficialNoCompatTable
                ' BONCModCompte alone is the key, so two rows with the same value cannot coexist
                ' in BalOficialNoCompatTable.
                pKey(0) = .Columns("BONCModCompte")
                .PrimaryKey = pKey
            End With

            BalOficialNoCompat_Buidar_io_Obrir = True

        Catch ex As Exception

            MessageBox.Show("ERROR obrint la taula 'BalOficialNoCompatibles' de la base de dades temporal" _
                        & fCR(1) & Camí _
                        & fCR(1) & ex.Message)

        End Try

        Return BalOficialNoCompat_Buidar_io_Obrir

    End Function

    ''' <summary>
    ''' Inserts one row directly on Connexió, bypassing both the adapter and
    ''' BalOficialNoCompatTable, and returns the rows affected (1, or 0 on error). Connexió must
    ''' already be open, because ExecuteNonQuery does not open it;
    ''' BalOficialNoCompat_Buidar_io_Obrir leaves it open through ObrirConnexió.
    ''' </summary>
    Public Function BalOficialNoCompat_AddRecord(xBONCModCompte As String, xBONCModDescripció As String, xBONCActCompte As String, xBONCActDescripció As String)

        Dim Reg As Integer = 0

        BalOficialNoCompat_AddRecord = Reg

        Try

            Dim Sql As String = "Insert Into BalOficialNoCompatibles (" _
                                & "BONCModCompte, " _
                                & " BONCModDescripció, " _
                                & " BONCActCompte, " _
                                & " BONCActDescripció" _
                                & ") Values (" _
                                &   aSqlString(xBONCModCompte, False) & ", " _
                                &   aSqlString(xBONCModDescripció, False) & ", " _
                                &   aSqlString(xBONCActCompte, False) & ", " _
                                &   aSqlString(CStr(xBONCActDescripció), False) & " )"

            Dim oComando As New OleDb.OleDbCommand(Sql, Connexió)
            Reg = oComando.ExecuteNonQuery()

        Catch ex As Exception

            MsgBox("clsGwWork  " & System.Reflection.MethodInfo.GetCurrentMethod.Name _
                   & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)

        End Try

        Return Reg

    End Function

    ''' <summary>
    ''' Follows the same empty-and-open steps as the other _BuidariObrir methods. It loads the
    ''' schema, sets the key, deletes every database row and clears the in-memory rows, leaving an
    ''' empty table with builder insert and update commands.
    ''' </summary>
    Public Function BalSumCompar_BuidariObrir() As Boolean

        Dim Sql As String

        Dim Reg As Long

        BalSumCompar_BuidariObrir = False

        Sql = "Select * From BalSumCompar"

        Try

            If ObrirConnexió() = False Then Exit Function

            BalSumComparAdapter = New OleDb.OleDbDataAdapter(Sql, Connexió)

            Dim cb As OleDb.OleDbCommandBuilder = New OleDb.OleDbCommandBuilder(BalSumComparAdapter)
            BalSumComparAdapter.InsertCommand = cb.GetInsertCommand
            BalSumComparAdapter.UpdateCommand = cb.GetUpdateCommand

            Dim oComando As New OleDb.OleDbCommand("Delete From BalSumCompar", Connexió)
            BalSumComparAdapter.DeleteCommand = oComando

            BalSumComparTable = New DataTable

            BalSumComparAdapter.Fill(BalSumComparTable)

            ' Definim la clau pimària de la taula
            Dim pKey(1) As DataColumn
            With BalSumComparTable
                ' A pair key: the same BSC_Codi may appear once per BSC_Periode. For example, one
                ' code recorded for two periods gives two distinct rows, while a second row with
                ' the same code and period is rejected.
                pKey(0) = .Columns("BSC_Codi")
                pKey(1) = .Columns("BSC_Periode")
                .PrimaryKey = pKey
            End With

            ' The builder's delete is never requested here, so DeleteCommand keeps this
            ' whole-table delete after the method returns.
            Reg = BalSumComparAdapter.DeleteCommand.ExecuteNonQuery

            BalSumComparAdapter.Update(BalSumComparTable)

            BalSumComparTable.AcceptChanges()

            BalSumComparTable.Clear()

            BalSumCompar_BuidariObrir = True

        Catch ex As Exception

            MessageBox.Show("ERROR buidant la taula 'BalSumCompar' de la base de dades temporal" _
                       & fCR(1) & Camí _
                       & fCR(1) & ex.Message)

        End Try

        Return BalSumCompar_BuidariObrir

    End Function

    ''' <summary>
    ''' Empties CarComprovSaldos and leaves an empty table with builder insert and update commands
    ''' and a four-column key.
    ''' </summary>
    Public Function CarComprovSaldos_BuidariObrir() As Boolean

        Dim Sql As String

        Dim Reg As Long

        CarComprovSaldos_BuidariObrir = False

        Sql = "Select * From CarComprovSaldos"

        Try

            If ObrirConnexió() = False Then Exit Function

            CarComprovSaldosAdapter = New OleDb.OleDbDataAdapter(Sql, Connexió)

            Dim cb As OleDb.OleDbCommandBuilder = New OleDb.OleDbCommandBuilder(CarComprovSaldosAdapter)
            CarComprovSaldosAdapter.InsertCommand = cb.GetInsertCommand
            CarComprovSaldosAdapter.UpdateCommand = cb.GetUpdateCommand

            Dim oComando As New OleDb.OleDbCommand("Delete From CarComprovSaldos", Connexió)
            CarComprovSaldosAdapter.DeleteCommand = oComando

            CarComprovSaldosTable = New DataTable

            CarComprovSaldosAdapter.Fill(CarComprovSaldosTable)

            ' Definim la clau pimària de la taula
            Dim pKey(3) As DataColumn
            With CarComprovSaldosTable
                ' Rows are unique only on the combination of ccCS_Compte, ccCS_Serie, ccCS_Número
                ' and ccCS_Efecte; Rows.Find takes four values in this order.
                pKey(0) = .Columns("ccCS_Compte")
                pKey(1) = .Columns("ccCS_Serie")
                pKey(2) = .Columns("ccCS_Número")
                pKey(3) = .Columns("ccCS_Efecte")
                .PrimaryKey = pKey
            End With

            Reg = CarComprovSaldosAdapter.DeleteCommand.ExecuteNonQuery

            CarComprovSaldosAdapter.Update(CarComprovSaldosTable)

            CarComprovSaldosTable.AcceptChanges()

            CarComprovSaldosTable.Clear()

            CarComprovSaldos_BuidariObrir = True

        Catch ex As Exception

            MessageBox.Show("ERROR buidant la taula 'CarComprovSaldos' de la base de dades temporal" _
                       & fCR(1) & Camí _
                       & fCR(1) & ex.Message)

        End Try

        Return CarComprovSaldos_BuidariObrir

    End Function

    ''' <summary>
    ''' Empties CostosExplotació and leaves an empty table keyed on CoEx_Codi, ready for rows to be
    ''' added and written back with the builder's insert command.
    ''' </summary>
    Public Function CostosExplotació_BuidariObrir() As Boolean

        Dim Sql As String

        Dim Reg As Long

        CostosExplotació_BuidariObrir = False

        Sql = "Select * From CostosExplotació"

        Try

            If ObrirConnexió() = False Then Exit Function

            CostosExplotacióAdapter = New OleDb.OleDbDataAdapter(Sql, Connexió)

            Dim cb As OleDb.OleDbCommandBuilder = New OleDb.OleDbCommandBuilder(CostosExplotacióAdapter)
            CostosExplotacióAdapter.InsertCommand = cb.GetInsertCommand
            CostosExplotacióAdapter.UpdateCommand = cb.GetUpdateCommand

            Dim oComando As New OleDb.OleDbCommand("Delete From CostosExplotació", Connexió)
            CostosExplotacióAdapter.DeleteCommand = oComando

            CostosExplotacióTable = New DataTable

            CostosExplotacióAdapter.Fill(CostosExplotacióTable)

            ' Definim la clau pimària de la taula
            Dim pKey(0) As DataColumn
            With CostosExplotacióTable
                pKey(0) = .Columns("CoEx_Codi")
                .PrimaryKey = pKey
            End With

            Reg = CostosExplotacióAdapter.DeleteCommand.ExecuteNonQuery

            CostosExplotacióAdapter.Update(CostosExplotacióTable)

            CostosExplotacióTable.AcceptChanges()

            CostosExplotacióTable.Clear()

            CostosExplotació_BuidariObrir = True

        Catch ex As Exception

            MessageBox.Show("ERROR buidant la taula 'CostosExplotació' de la base de dades temporal" _
                       & fCR(1) & Camí _
                       & fCR(1) & ex.Message)

        End Try

        Return CostosExplotació_BuidariObrir

    End Function

    ''' <summary>
    ''' Empties CP2GW_Comptes and leaves an empty table keyed on ComCodi, with builder insert and
    ''' update commands.
    ''' </summary>
    Public Function CP2GW_Comptes_BuidariObrir() As Boolean

        Dim Sql As String

        Dim Reg As Long

        CP2GW_Comptes_BuidariObrir = False

        Sql = "Select * From CP2GW_Comptes"

        Try

            If ObrirConnexió() = False Then Exit Function

            CP2GW_ComptesAdapter = New OleDb.OleDbDataAdapter(Sql, Connexió)

            Dim cb As OleDb.OleDbCommandBuilder = New OleDb.OleDbCommandBuilder(CP2GW_ComptesAdapter)
            CP2GW_ComptesAdapter.InsertCommand = cb.GetInsertCommand
            CP2GW_ComptesAdapter.UpdateCommand = cb.GetUpdateCommand

            Dim oComando As New OleDb.OleDbCommand("Delete From CP2GW_Comptes", Connexió)
            CP2GW_ComptesAdapter.DeleteCommand = oComando

            CP2GW_ComptesTable = New DataTable

            CP2GW_ComptesAdapter.Fill(CP2GW_ComptesTable)

            ' Definim la clau pimària de la taula
            Dim pKey(0) As DataColumn
            With CP2GW_ComptesTable
                pKey(0) = .Columns("ComCodi")
                .PrimaryKey = pKey
            End With

            Reg = CP2GW_ComptesAdapter.DeleteCommand.ExecuteNonQuery

            CP2GW_ComptesAdapter.Update(CP2GW_ComptesTable)

            CP2GW_ComptesTable.AcceptChanges()

            CP2GW_ComptesTable.Clear()

            CP2GW_Comptes_BuidariObrir = True

        Catch ex As Exception

            MessageBox.Show("ERROR buidant la taula 'CP2GW_Comptes' de la base de dades temporal" _
                       & fCR(1) & Camí _
                       & fCR(2) & ex.Message)

        End Try

        Return CP2GW_Comptes_BuidariObrir

    End Function

    ''' <summary>
    ''' Empties CP2GW_Diari and leaves an empty table keyed on DiaId, with builder insert and update
    ''' commands.
    ''' </summary>
    Public Function CP2GW_Diari_BuidariObrir() As Boolean

        Dim Sql As String

        Dim Reg As Long

        CP2GW_Diari_BuidariObrir = False

        Sql = "Select * From CP2GW_Diari"

        Try

            If ObrirConnexió() = False Then Exit Function

            CP2GW_DiariAdapter = New OleDb.OleDbDataAdapter(Sql, Connexió)

            Dim cb As OleDb.OleDbCommandBuilder = New OleDb.OleDbCommandBuilder(CP2GW_DiariAdapter)
            CP2GW_DiariAdapter.InsertCommand = cb.GetInsertCommand
            CP2GW_DiariAdapter.UpdateCommand = cb.GetUpdateCommand

            Dim oComando As New OleDb.OleDbCommand("Delete From CP2GW_Diari", Connexió)
            CP2GW_DiariAdapter.DeleteCommand = oComando

            CP2GW_DiariTable = New DataTable

            CP2GW_DiariAdapter.Fill(CP2GW_DiariTable)

            ' Definim la clau pimària de la taula
            Dim pKey(0) As DataColumn
            With CP2GW_DiariTable
                pKey(0) = .Columns("DiaId")
                .PrimaryKey = pKey
            End With

            Reg = CP2GW_DiariAdapter.DeleteCommand.ExecuteNonQuery

            CP2GW_DiariAdapter.Update(CP2GW_DiariTable)

            CP2GW_DiariTable.AcceptChanges()

            CP2GW_DiariTable.Clear()

            CP2GW_Diari_BuidariObrir = True

        Catch ex As Exception

            MessageBox.Show("ERROR buidant la taula 'CP2GW_Diari' de la base de dades temporal" _
                       & fCR(1) & Camí _
                       & fCR(2) & ex.Message)

        End Try

        Return CP2GW_Diari_BuidariObrir

    End Function

    ''' <summary>
    ''' Empties Diari and leaves DiariTable empty with builder insert and update commands. It sets
    ''' no in-memory key, so Rows.Find cannot be used on DiariTable and duplicate rows are not
    ''' rejected in memory.
    ''' </summary>
    Public Function Diari_BuidariObrir() As Boolean

        Dim Sql As String


        Dim Reg As Long

        Diari_BuidariObrir = False

        Sql = "Select * From Diari"

        Try

            If ObrirConnexió() = False Then Exit Function

            DiariAdapt = New OleDb.OleDbDataAdapter(Sql, Connexió)

            Dim cb As OleDb.OleDbCommandBuilder = New OleDb.OleDbCommandBuilder(DiariAdapt)
            DiariAdapt.InsertCommand = cb.GetInsertCommand
            DiariAdapt.UpdateCommand = cb.GetUpdateCommand

            Dim oComando As New OleDb.OleDbCommand("Delete From Diari", Connexió)
            DiariAdapt.DeleteCommand = oComando

            DiariTable = New DataTable

            DiariAdapt.Fill(DiariTable)

            Reg = DiariAdapt.DeleteCommand.ExecuteNonQuery

            DiariAdapt.Update(DiariTable)

            DiariTable.AcceptChanges()

            DiariTable.Clear()

            Diari_BuidariObrir = True

        Catch ex As Exception

            ' Errors here show the class and method name rather than the database path.
            MsgBox("clsGwWork  " & System.Reflection.MethodInfo.GetCurrentMethod.Name _
                   & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)

        End Try

        Return Diari_BuidariObrir

    End Function

    ''' <summary>
    ''' Inserts one EstruBalDet row with a literal INSERT, set as EstruBalDetAdapter's
    ''' InsertCommand, and returns the rows affected (1, or 0 on error). EstruBalDetTable stays
    ''' unchanged until EstruBalDet_Refrescar reloads it.
    ''' </summary>
    Public Function EstruBalDet_AddRecord(xEstrDetBalanç As Long, xEstrDetLínia As Integer,
                          xEstrDetTipus As String, xEstrDetCompte As String,
                          xEstrDetDescripció As String, xEstrDetImport As Double,
                          xEstrDetFormat As String, xEstrDetImportB As Double, xEstrDetDescripcióB As String) As Integer

        Dim Reg As Integer = 0

        EstruBalDet_AddRecord = Reg

        Try

            ' xEstrDetBalanç and xEstrDetLínia are integral and are concatenated as plain digits,
            ' so 3 and 15 give "3, 15". Text goes through aSqlString and the two amounts through
            ' aSqlPunt.
            Dim Sql As String = "Insert Into EstruBalDet (" _
                                & "EstrDetBalanç, " _
                                & " EstrDetLínia, " _
                                & " EstrDetTipus, " _
                                & " EstrDetCompte, " _
                                & " EstrDetDescripció, " _
                                & " EstrDetImport, " _
                                & " EstrDetFormat, " _
                                & " EstrDetImportB, " _
                                & " EstrDetDescripcióB" _
                                & ") Values (" _
                                & xEstrDetBalanç & ", " _
                                & xEstrDetLínia & ", " _
                                & aSqlString(xEstrDetTipus, False) & ", " _
                                & aSqlString(xEstrDetCompte, False) & ", " _
                                & aSqlString(xEstrDetDescripció, False) & ", " _
                                & aSqlPunt(xEstrDetImport) & ", " _
                                & aSqlString(xEstrDetFormat, False) & ", " _
                                & aSqlPunt(xEstrDetImportB) & ", " _
                                & aSqlString(xEstrDetDescripcióB, False) & " )"

            Dim oComando As New OleDb.OleDbCommand(Sql, Connexió)
            ' EstruBalDetAdapter must already exist, from EstruBalDet_BuidariObrir or
            ' EstruBalDet_Refrescar. Otherwise this assignment throws and 0 is returned.
            EstruBalDetAdapter.InsertCommand = oComando
            Reg = EstruBalDetAdapter.InsertCommand.ExecuteNonQuery()

        Catch ex As Exception

            MsgBox("clsGwWork  " & System.Reflection.MethodInfo.GetCurrentMethod.Name _
                   & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)

        End Try

        Return Reg

    End Function

    ''' <summary>
    ''' Works like EstruBalDet_AddRecord, but for EstruBalDetC and returning an Object. The
    ''' function's own variable receives the rows affected only after a successful insert, so any
    ''' error returns 0.
    ''' </summary>
    Public Function EstruBalDetC_AddRecord(xCentre As String, xCentreDescripció As String, xTipus As String, xCompte As String,
                          xDescripció As String, xImport As Double,
                          xBalanç As Integer, xEstrDetFormat As String)

        Dim Reg As Integer = 0

        EstruBalDetC_AddRecord = Reg

        Try

            ' xBalanç is an Integer but goes through aSqlPunt, like the amount; every other field
            ' is text.
            Dim Sql As String = "Insert Into EstruBalDetC (" _
                                & "EstrDetCCentre, " _
                                & " EstrDetCCentreDescripció, " _
                                & " EstrDetCTipus, " _
                                & " EstrDetCCompte, " _
                                & " EstrDetCDescripció, " _
                                & " EstrDetCImport, " _
                                & " EstrDetCBalanç, " _
                                & " EstrDetCFormat" _
                                & ") Values (" _
                                & aSqlString(xCentre, False) & ", " _
                                & aSqlString(xCentreDescripció, False) & ", " _
                                & aSqlString(xTipus, False) & ", " _
                                & aSqlString(xCompte, False) & ", " _
                                & aSqlString(xDescripció, False) & ", " _
                                & aSqlPunt(xImport) & ", " _
                                & aSqlPunt(xBalanç) & ", " _
                                & aSqlString(xEstrDetFormat, False) & " )"

            Dim oComando As New OleDb.OleDbCommand(Sql, Connexió)
            ' EstruBalDetCAdapter must exist from EstruBalDetC_BuidariObrir or
            ' EstruBalDetC_Refrescar, or the assignment throws into the Catch.
            EstruBalDetCAdapter.InsertCommand = oComando
            Reg = EstruBalDetCAdapter.InsertCommand.ExecuteNonQuery()

            EstruBalDetC_AddRecord = Reg

        Catch ex As Exception

            MsgBox("clsGwWork  " & System.Reflection.MethodInfo.GetCurrentMethod.Name _
                   & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)

        End Try

        Return EstruBalDetC_AddRecord

    End Function

    '_________________________________________________________________
    '     Estructura que es desarrollarà per comprovar balanços
    Public Function EstruBalDet_BuidariObrir()

        ' Empties EstruBalDet and leaves EstruBalDetTable empty with key EstrDetId. Only an
        ' UpdateCommand comes from the builder; inserts are done by EstruBalDet_AddRecord, which
        ' sets its own InsertCommand.
        Dim Sql As String

        Dim Reg As Long

        EstruBalDet_BuidariObrir = False

        Sql = "Select * From EstruBalDet"

        Try

            If ObrirConnexió() = False Then Exit Function

            EstruBalDetAdapter = New OleDb.OleDbDataAdapter(Sql, Connexió)

            Dim cb As OleDb.OleDbCommandBuilder = New OleDb.OleDbCommandBuilder(EstruBalDetAdapter)
            EstruBalDetAdapter.UpdateCommand = cb.GetUpdateCommand

            Dim oComando As New OleDb.OleDbCommand("Delete From EstruBalDet", Connexió)
            EstruBalDetAdapter.DeleteCommand = oComando

            EstruBalDetTable = New DataTable

            EstruBalDetAdapter.Fill(EstruBalDetTable)

            ' Definim la clau pimària de la taula
            Dim pKey(0) As DataColumn
            With EstruBalDetTable
                pKey(0) = .Columns("EstrDetId")
                .PrimaryKey = pKey
            End With

            Reg = EstruBalDetAdapter.DeleteCommand.ExecuteNonQuery

            EstruBalDetAdapter.Update(EstruBalDetTable)

            EstruBalDetTable.AcceptChanges()

            EstruBalDetTable.Clear()

            EstruBalDet_BuidariObrir = True

        Catch ex As Exception

            MessageBox.Show("ERROR buidant la taula 'EstruBalDet' de la base de dades temporal" _
                        & fCR(1) & Camí _
                        & fCR(1) & ex.Message)

        End Try

        Return EstruBalDet_BuidariObrir

    End Function

    ''' <summary>
    ''' Applies the same steps to EstruBalDetC with key EstrDetCId; rows are then added with
    ''' EstruBalDetC_AddRecord.
    ''' </summary>
    Public Function EstruBalDetC_BuidariObrir()

        Dim Sql As String


        Dim Reg As Long

        EstruBalDetC_BuidariObrir = False

        Sql = "Select * From EstruBalDetC"

        Try

            If ObrirConnexió() = False Then Exit Function

            EstruBalDetCAdapter = New OleDb.OleDbDataAdapter(Sql, Connexió)

            Dim cb As OleDb.OleDbCommandBuilder = New OleDb.OleDbCommandBuilder(EstruBalDetCAdapter)
            EstruBalDetCAdapter.UpdateCommand = cb.GetUpdateCommand

            Dim oComando As New OleDb.OleDbCommand("Delete From EstruBalDetC", Connexió)
            EstruBalDetCAdapter.DeleteCommand = oComando

            EstruBalDetCTable = New DataTable

            EstruBalDetCAdapter.Fill(EstruBalDetCTable)

            ' Definim la clau pimària de la taula
            Dim pKey(0) As DataColumn
            With EstruBalDetCTable
                pKey(0) = .Columns("EstrDetCId")
                .PrimaryKey = pKey
            End With

            Reg = EstruBalDetCAdapter.DeleteCommand.ExecuteNonQuery

            EstruBalDetCAdapter.Update(EstruBalDetCTable)

            EstruBalDetCTable.AcceptChanges()

            EstruBalDetCTable.Clear()

            EstruBalDetC_BuidariObrir = True

        Catch ex As Exception

            MessageBox.Show("ERROR buidant la taula 'EstruBalDetC' de la base de dades temporal" _
                       & fCR(1) & Camí _
                       & fCR(1) & ex.Message)

        End Try

        Return EstruBalDetC_BuidariObrir

    End Function
    '_________________________________________________________________

    Public Function EstruBalDet_Refrescar()

        ' Reloads EstruBalDet without deleting, so rows inserted by EstruBalDet_AddRecord appear
        ' in a new EstruBalDetTable keyed on EstrDetId. The new adapter has no DeleteCommand, so
        ' the whole-table delete set by EstruBalDet_BuidariObrir is no longer attached.
        Dim Sql As String

        EstruBalDet_Refrescar = False

        Sql = "Select * From EstruBalDet"

        Try

            If ObrirConnexió() = False Then Exit Function

            EstruBalDetAdapter = New OleDb.OleDbDataAdapter(Sql, Connexió)

            Dim cb As OleDb.OleDbCommandBuilder = New OleDb.OleDbCommandBuilder(EstruBalDetAdapter)
            EstruBalDetAdapter.UpdateCommand = cb.GetUpdateCommand

            ' A new DataTable is created on each call, so callers still holding the previous table
            ' object keep the old rows.
            EstruBalDetTable = New DataTable

            EstruBalDetAdapter.Fill(EstruBalDetTable)

            ' Definim la clau pimària de la taula
            Dim pKey(0) As DataColumn
            With EstruBalDetTable
                pKey(0) = .Columns("EstrDetId")
                .PrimaryKey = pKey
            End With

            EstruBalDet_Refrescar = True

        Catch ex As Exception

            MessageBox.Show("ERROR refrescant el contingut de la taula 'EstruBalDet' de la base de dades temporal" _
                        & fCR(1) & Camí _
                        & fCR(1) & ex.Message)

        End Try

        Return EstruBalDet_Refrescar

    End Function

    ''' <summary>
    ''' Reloads EstruBalDetC in the same way, into a new table keyed on EstrDetCId.
    ''' </summary>
    Public Function EstruBalDetC_Refrescar()

        Dim Sql As String

        EstruBalDetC_Refrescar = False

        Sql = "Select * From EstruBalDetC"

        Try

            If ObrirConnexió() = False Then Exit Function

            EstruBalDetCAdapter = New OleDb.OleDbDataAdapter(Sql, Connexió)

            Dim cb As OleDb.OleDbCommandBuilder = New OleDb.OleDbCommandBuilder(EstruBalDetCAdapter)
            EstruBalDetCAdapter.UpdateCommand = cb.GetUpdateCommand

            EstruBalDetCTable = New DataTable

            EstruBalDetCAdapter.Fill(EstruBalDetCTable)

            ' Definim la clau pimària de la taula
            Dim pKey(0) As DataColumn
            With EstruBalDetCTable
                pKey(0) = .Columns("EstrDetCId")
                .PrimaryKey = pKey
            End With

            EstruBalDetC_Refrescar = True

        Catch ex As Exception

            MessageBox.Show("ERROR refrescant el contingut de la taula 'EstruBalDetC' de la base de dades temporal" _
                       & fCR(1) & Camí _
                       & fCR(1) & ex.Message)

        End Try

        Return EstruBalDetC_Refrescar

    End Function

    '______________________________________________________________
    '           Incidències al Balanç de Sumes i Saldos
    Public Function EstruBalIncid_BuidariObrir()

        ' Empties EstruBalIncid, then loads it ordered by EstrInc_Codi into a new table that has
        ' columns and no rows. No key or builder commands are set; rows are added with
        ' EstruBalIncid_AddRecord.
        Dim Sql As String

        Dim Reg As Long

        EstruBalIncid_BuidariObrir = False

        Try

            If ObrirConnexió() = False Then Exit Function

            Dim oComando As New OleDb.OleDbCommand("Delete From EstruBalIncid", Connexió)

            Reg = oComando.ExecuteNonQuery()

            Sql = "Select * From EstruBalIncid Order by EstrInc_Codi"

            EstruBalIncidAdapter = New OleDb.OleDbDataAdapter(Sql, Connexió)
            EstruBalIncidTable = New DataTable
            EstruBalIncidAdapter.Fill(EstruBalIncidTable)
            EstruBalIncid_BuidariObrir = True

        Catch ex As Exception

            MessageBox.Show("ERROR buidant la taula 'EstruBalIncid' de la base de dades temporal" _
                      & fCR(1) & Camí _
                      & fCR(1) & ex.Message)
        End Try

        Return EstruBalIncid_BuidariObrir

    End Function

    ''' <summary>
    ''' Inserts one EstruBalIncid row and returns the rows affected as an Object (1, or 0 on error).
    ''' EstruBalIncidAdapter must exist from EstruBalIncid_BuidariObrir or _Refrescar.
    ''' </summary>
    Public Function EstruBalIncid_AddRecord(xEstrInc_Codi As String, xEstrInc_Situació As String, xEstrInc_Descripció As String, xEstrInc_Saldo As Double)

        Dim Reg As Integer = 0

        EstruBalIncid_AddRecord = Reg

        Try

            ' The three text fields go through aSqlString and the balance through aSqlPunt, in the
            ' same order as the column list.
            Dim Sql As String = "Insert Into EstruBalIncid (" _
                                & "EstrInc_Codi, " _
                                & " EstrInc_Situació, " _
                                & " EstrInc_Descripció, " _
                                & " EstrInc_Saldo" _
                                & ") Values (" _
                                &   aSqlString(xEstrInc_Codi, False) & ", " _
                                &   aSqlString(xEstrInc_Situació, False) & ", " _
                                &   aSqlString(xEstrInc_Descripció, False) & ", " _
                                &   aSqlPunt(xEstrInc_Saldo) & " )"

            Dim oComando As New OleDb.OleDbCommand(Sql, Connexió)
            EstruBalIncidAdapter.InsertCommand = oComando
            Reg = EstruBalIncidAdapter.InsertCommand.ExecuteNonQuery()

        Catch ex As Exception

            MsgBox("clsGwWork  " & System.Reflection.MethodInfo.GetCurrentMethod.Name _
                   & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)

        End Try

        Return Reg

    End Function

    ''' <summary>
    ''' Fills EstruBalIncidTable with a new adapter over a select with no Order by. The table object
    ''' must already exist from EstruBalIncid_BuidariObrir, since Fill loads into it rather than
    ''' creating one.
    ''' </summary>
    Public Function EstruBalIncid_Refrescar()

        Dim Sql As String

        EstruBalIncid_Refrescar = False

        Sql = "Select * From EstruBalIncid"

        Try

            If ObrirConnexió() = False Then Exit Function
            EstruBalIncidAdapter = New OleDb.OleDbDataAdapter(Sql, Connexió)
            EstruBalIncidAdapter.Fill(EstruBalIncidTable)
            EstruBalIncid_Refrescar = True

        Catch ex As Exception

            MessageBox.Show("ERROR refrescant el contingut de la taula 'EstruBalIncid' de la base de dades temporal" _
                     & fCR(1) & Camí _
                     & fCR(1) & ex.Message)
        End Try

        Return EstruBalIncid_Refrescar

    End Function

    ''' <summary>
    ''' Inserts one Extracte row of 27 columns and returns the rows affected (1, or 0 on error). The
    ''' row reaches only the database; ExtracteTable shows it after Extracte_Obrir or
    ''' Extracte_Refrescar. ExtracteAdapter must exist, and errors show only the exception text.
    ''' </summary>
    Public Function Extracte_AddRecord(xComparada As Integer, xAscDiari As String, xAscNúmero As Double, xAscIdCap As Long, xAscData As Date,
                                       xAscTipus As String,
                                       xAsdIdDet As Long, xAsdLínia As Double, xAsdCompteCodi As String, xAsdCompteDescripció As String,
                                       xAsdCentreCost As String,
                                       xAsdDescripció As String, xAsdControl As String, xAsdDH As String, xAsdImport As Double,
                                       xDeure As Double, xHaver As Double, xSaldo As Double, xAsdVerificat As Boolean,
                                       xAsdImportDivisa As Double, xDeureDivisa As Double, xHaverDivisa As Double, xSaldoDivisa As Double,
                                       xAsdIdDivisa As String, xAsdTipus As String, xNota As String, xExtr_Canvi As Double) As Integer

        Dim Reg As Integer = 0

        Extracte_AddRecord = Reg

        Try

            ' Values must follow the column list position by position. Integer ids are
            ' concatenated as digits, the date goes through aSqlDate, the flag through
            ' aSqlBoolean, amounts through aSqlPunt and text through aSqlString.
            Dim Sql As String = "Insert Into Extracte (" _
                                & "Extr_Comparada, " _
                                & " Extr_AscDiari, " _
                                & " Extr_AscNúmero, " _
                                & " Extr_AscIdCap, " _
                                & " Extr_AscData, " _
                                & " Extr_AscTipus, " _
                                & " Extr_AsdIdDet, " _
                                & " Extr_AsdLínia, " _
                                & " Extr_AsdCompteCodi, " _
                                & " Extr_AsdCompteDescripció, " _
                                & " Extr_AsdCentreCost, " _
                                & " Extr_AsdDescripció, " _
                                & " Extr_AsdControl, " _
                                & " Extr_AsdDH, " _
                                & " Extr_AsdImport, " _
                                & " Extr_Deure, " _
                                & " Extr_Haver, " _
                                & " Extr_Saldo, " _
                                & " Extr_AsdVerificat, " _
                                & " Extr_AsdImportDivisa, " _
                                & " Extr_DeureDivisa, " _
                                & " Extr_HaverDivisa, " _
                                & " Extr_SaldoDivisa, " _
                                & " Extr_AsdIdDivisa, " _
                                & " Extr_AsdTipus, " _
                                & " Extr_Nota, " _
                                & " Extr_Canvi" _
                                & ") Values (" _
                                & xComparada & ", " _
                            &   aSqlString(xAscDiari, False) & ", " _
                            &   aSqlPunt(xAscNúmero) & ", " _
                            &   xAscIdCap & ", " _
                            &   aSqlDate(xAscData, True) & ", " _
                            &   aSqlString(xAscTipus, False) & ", " _
                            &   xAsdIdDet & ", " _
                            &   aSqlPunt(xAsdLínia) & ", " _
                            &   aSqlString(xAsdCompteCodi, False) & ", " _
                            &   aSqlString(xAsdCompteDescripció, False) & ", " _
                            &   aSqlString(xAsdCentreCost, False) & ", " _
                            &   aSqlString(xAsdDescripció, False) & ", " _
                            &   aSqlString(xAsdControl, False) & ", " _
                            &   aSqlString(xAsdDH, False) & ", " _
                            &   aSqlPunt(xAsdImport) & ", " _
                            &   aSqlPunt(xDeure) & ", " _
                            &   aSqlPunt(xHaver) & ", " _
                            &   aSqlPunt(xSaldo) & ", " _
                            &   aSqlBoolean(xAsdVerificat) & ", " _
                            &   aSqlPunt(xAsdImportDivisa) & ", " _
                            &   aSqlPunt(xDeureDivisa) & ", " _
                            &   aSqlPunt(xHaverDivisa) & ", " _
                            &   aSqlPunt(xSaldoDivisa) & ", " _
                            &   aSqlString(xAsdIdDivisa, False) & ", " _
                            &   aSqlString(xAsdTipus, False) & ", " _
                            &   aSqlString(xNota, False) & ", " _
                            &   aSqlPunt(xExtr_Canvi) _
                            & ")"

            Dim oComando As New OleDb.OleDbCommand(Sql, Connexió)

            ExtracteAdapter.InsertCommand = oComando
            Reg = ExtracteAdapter.InsertCommand.ExecuteNonQuery()

        Catch ex As Exception

            MsgBox(ex.Message)

        End Try

        Return Reg

    End Function

    ''' <summary>
    ''' Deletes all Extracte rows without loading anything. ExtracteAdapter is replaced by one
    ''' holding only this delete, and ExtracteTable is left untouched, so it still holds the rows
    ''' loaded before.
    ''' </summary>
    Public Function Extracte_Buidar() As Boolean

        Dim Sql As String

        Extracte_Buidar = False

        Sql = "Select * From Extracte"

        Try

            If ObrirConnexió() = False Then Exit Function

            ExtracteAdapter = New OleDb.OleDbDataAdapter(Sql, Connexió)

            Dim oComando As New OleDb.OleDbCommand("Delete From Extracte", Connexió)
            ExtracteAdapter.DeleteCommand = oComando

            Dim Reg As Long = ExtracteAdapter.DeleteCommand.ExecuteNonQuery

            Extracte_Buidar = True

        Catch ex As Exception

            MessageBox.Show("ERROR buidant la taula 'Extracte' de la base de dades temporal" _
                        & fCR(1) & Camí _
                        & fCR(1) & ex.Message)

        End Try

        Return Extracte_Buidar

    End Function

    ''' <summary>
    ''' Empties Extracte and leaves ExtracteTable empty with the two-column key and builder insert
    ''' and update commands; DeleteCommand stays the whole-table delete.
    ''' </summary>
    Public Function Extracte_BuidariObrir() As Boolean

        Dim Sql As String

        Dim Reg As Long

        Extracte_BuidariObrir = False

        Sql = "Select * From Extracte"

        Try

            If ObrirConnexió() = False Then Exit Function

            ExtracteAdapter = New OleDb.OleDbDataAdapter(Sql, Connexió)

            Dim cb As OleDb.OleDbCommandBuilder = New OleDb.OleDbCommandBuilder(ExtracteAdapter)
            ExtracteAdapter.InsertCommand = cb.GetInsertCommand
            ExtracteAdapter.UpdateCommand = cb.GetUpdateCommand

            Dim oComando As New OleDb.OleDbCommand("Delete From Extracte", Connexió)
            ExtracteAdapter.DeleteCommand = oComando

            ExtracteTable = New DataTable

            ExtracteAdapter.Fill(ExtracteTable)

            ' Definim la clau pimària de la taula
            Dim pKey(1) As DataColumn
            With ExtracteTable
                ' The key is the pair Extr_Comparada plus Extr_AsdIdDet, so one detail id may
                ' appear once for each Extr_Comparada value. For example, id 40 stored with values
                ' 0 and 1 gives two rows.
                pKey(0) = .Columns("Extr_Comparada")
                pKey(1) = .Columns("Extr_AsdIdDet")
                .PrimaryKey = pKey
            End With

            Reg = ExtracteAdapter.DeleteCommand.ExecuteNonQuery

            ExtracteAdapter.Update(ExtracteTable)

            ExtracteTable.AcceptChanges()

            ExtracteTable.Clear()

            Extracte_BuidariObrir = True

        Catch ex As Exception

            MessageBox.Show("ERROR buidant la taula 'Extracte' de la base de dades temporal" _
                        & fCR(1) & Camí _
                        & fCR(1) & ex.Message)

        End Try

        Return Extracte_BuidariObrir

    End Function

    ''' <summary>
    ''' Loads Extracte as it stands, without deleting, and attaches builder insert, update and
    ''' per-row delete commands, so edits to ExtracteTable can be saved with ExtracteAdapter.Update.
    ''' </summary>
    Public Function Extracte_Obrir() As Boolean

        Dim Sql As String

        Extracte_Obrir = False

        Try

            If ObrirConnexió() = False Then Exit Function

            Sql = "Select * From Extracte"

            ExtracteAdapter = New OleDb.OleDbDataAdapter(Sql, Connexió)
            ExtracteTable = New DataTable
            ExtracteAdapter.Fill(ExtracteTable)

            ' Definim la clau pimària de la taula
            Dim pKey(1) As DataColumn
            ' The key is set after Fill. Setting it throws if two database rows share both
            ' Extr_Comparada and Extr_AsdIdDet, so each pair inserted by Extracte_AddRecord has to
            ' be distinct for this load to succeed.
            With ExtracteTable
                pKey(0) = .Columns("Extr_Comparada")
                pKey(1) = .Columns("Extr_AsdIdDet")
                .PrimaryKey = pKey
            End With

            ' The builder reads key information from the database through the adapter's select,
            ' not from ExtracteTable.PrimaryKey.
            Dim cb As OleDb.OleDbCommandBuilder = New OleDb.OleDbCommandBuilder(ExtracteAdapter)
            ExtracteAdapter.InsertCommand = cb.GetInsertCommand
            ExtracteAdapter.UpdateCommand = cb.GetUpdateCommand
            ExtracteAdapter.DeleteCommand = cb.GetDeleteCommand

            Extracte_Obrir = True

        Catch ex As Exception

            MsgBox("ClsGwWork  Extracte_Obrir" _
                   & fCR(1) & Camí _
                   & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

        Return Extracte_Obrir

    End Function

    ''' <summary>
    ''' Reloads Extracte in the order given by xOrdre into a new ExtracteTable, with the same key
    ''' and builder insert and update commands; no DeleteCommand is set.
    ''' </summary>
    Public Function Extracte_Refrescar(xOrdre As String)

        Dim Sql As String

        Extracte_Refrescar = False

        ' xOrdre goes after Order by unchanged, so it must be a valid list of Extracte columns,
        ' such as "Extr_AscData, Extr_AsdLínia". An invalid value makes Fill throw into the Catch.
        Sql = "Select * From Extracte Order by " & xOrdre

        Try

            If ObrirConnexió() = False Then Exit Function

            ExtracteAdapter = New OleDb.OleDbDataAdapter(Sql, Connexió)

            Dim cb As OleDb.OleDbCommandBuilder = New OleDb.OleDbCommandBuilder(ExtracteAdapter)
            ExtracteAdapter.InsertCommand = cb.GetInsertCommand
            ExtracteAdapter.UpdateCommand = cb.GetUpdateCommand

            ExtracteTable = New DataTable

            ExtracteAdapter.Fill(ExtracteTable)

            ' Definim la clau pimària de la taula
            Dim pKey(1) As DataColumn
            With ExtracteTable
                pKey(0) = .Columns("Extr_Comparada")
                pKey(1) = .Columns("Extr_AsdIdDet")
                .PrimaryKey = pKey
            End With

            Extracte_Refrescar = True

        Catch ex As Exception

            MsgBox("ClsGwWork  Extracte_Refrescar" _
                   & fCR(1) & Camí _
                   & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

        Return Extracte_Refrescar

    End Function

    ''' <summary>
    ''' Empties ImportacióTxt and leaves an empty table, ordered by and keyed on Txt_Id, with
    ''' builder insert and update commands. Returns an Object holding True or False.
    ''' </summary>
    Public Function ImportacióTxt_BuidariObrir()

        Dim Sql As String

        Dim Reg As Long

        ImportacióTxt_BuidariObrir = False

        Sql = "Select * From ImportacióTxt Order by Txt_Id"

        Try

            If ObrirConnexió() = False Then Exit Function

            ImportacióTxtAdapter = New OleDb.OleDbDataAdapter(Sql, Connexió)

            Dim cb As OleDb.OleDbCommandBuilder = New OleDb.OleDbCommandBuilder(ImportacióTxtAdapter)
            ImportacióTxtAdapter.InsertCommand = cb.GetInsertCommand
            ImportacióTxtAdapter.UpdateCommand = cb.GetUpdateCommand

            Dim oComando As New OleDb.OleDbCommand("Delete From ImportacióTxt", Connexió)
            ImportacióTxtAdapter.DeleteCommand = oComando

            ImportacióTxtTable = New DataTable

            ImportacióTxtAdapter.Fill(ImportacióTxtTable)

            ' Definim la clau pimària de la taula
            Dim pKey(0) As DataColumn
            With ImportacióTxtTable
                pKey(0) = .Columns("Txt_Id")
                .PrimaryKey = pKey
            End With

            Reg = ImportacióTxtAdapter.DeleteCommand.ExecuteNonQuery

            ImportacióTxtAdapter.Update(ImportacióTxtTable)

            ImportacióTxtTable.AcceptChanges()

            ImportacióTxtTable.Clear()

            ImportacióTxt_BuidariObrir = True

        Catch ex As Exception

            MessageBox.Show("ERROR buidant la taula 'ImportacióTxt' de la base de dades temporal" _
                       & fCR(1) & Camí _
                       & fCR(1) & ex.Message)

        End Try

        Return ImportacióTxt_BuidariObrir

    End Function

    ''' <summary>
    ''' Empties ImportacióComptes and leaves an empty table keyed on IC_Codi, with builder insert
    ''' and update commands. ImportacióComptes_AddRecord and ImportacióComptes_Refrescar rely on the
    ''' adapter and table set here.
    ''' </summary>
    Public Function ImportacióComptes_BuidariObrir()

        Dim Sql As String

        Dim Reg As Long

        ImportacióComptes_BuidariObrir = False

        Sql = "Select * From ImportacióComptes Order by IC_Codi"

        Try

            If ObrirConnexió() = False Then Exit Function

            ImportacióComptesAdapter = New OleDb.OleDbDataAdapter(Sql, Connexió)

            Dim cb As OleDb.OleDbCommandBuilder = New OleDb.OleDbCommandBuilder(ImportacióComptesAdapter)
            ImportacióComptesAdapter.InsertCommand = cb.GetInsertCommand
            ImportacióComptesAdapter.UpdateCommand = cb.GetUpdateCommand

            Dim oComando As New OleDb.OleDbCommand("Delete From ImportacióComptes", Connexió)
            ImportacióComptesAdapter.DeleteCommand = oComando

            ImportacióComptesTable = New DataTable

            ImportacióComptesAdapter.Fill(ImportacióComptesTable)

            ' Definim la clau pimària de la taula
            Dim pKey(0) As DataColumn
            With ImportacióComptesTable
                pKey(0) = .Columns("IC_Codi")
                .PrimaryKey = pKey
            End With

            Reg = ImportacióComptesAdapter.DeleteCommand.ExecuteNonQuery

            ImportacióComptesAdapter.Update(ImportacióComptesTable)

            ImportacióComptesTable.AcceptChanges()

            ImportacióComptesTable.Clear()

            ImportacióComptes_BuidariObrir = True

        Catch ex As Exception

            MessageBox.Show("ERROR buidant la taula 'ImportacióComptes' de la base de dades temporal" _
                       & fCR(2) & Camí _
                       & fCR(2) & ex.Message)

        End Try

        Return ImportacióComptes_BuidariObrir

    End Function

    ''' <summary>
    ''' Reconnects and reloads ImportacióComptes into the same table object, so its IC_Codi key is
    ''' kept and references to the table held elsewhere see the new rows. There is no Try here, so
    ''' any failure propagates to the caller.
    ''' </summary>
    Public Sub ImportacióComptes_Refrescar()

        Dim Sql As String = "Select * From ImportacióComptes Order by IC_Codi"

        ' Closing, disposing and reopening creates a new connection object. Adapters built earlier
        ' for other tables still point at the old, now disposed, object.
        TancarConnexió()
        CadenaConnexió = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Camí & ";Jet OLEDB:Database Password=;"
        ' When ObrirConnexió fails it shows its own message; Fill below then tries to open the
        ' connection itself and throws to the caller.
        ObrirConnexió()

        ' Clear drops rows that were deleted from the database in the meantime. With the IC_Codi
        ' key in place, Fill alone would only update or add rows and would keep stale ones.
        ImportacióComptesTable.Clear()

        ImportacióComptesAdapter = New OleDb.OleDbDataAdapter(Sql, Connexió)
        ImportacióComptesAdapter.Fill(ImportacióComptesTable)

        ' The builder is attached after Fill and supplies the insert and update commands that
        ' ImportacióComptes_AddRecord uses through Update.
        Dim cb As OleDb.OleDbCommandBuilder = New OleDb.OleDbCommandBuilder(ImportacióComptesAdapter)
        ImportacióComptesAdapter.InsertCommand = cb.GetInsertCommand
        ImportacióComptesAdapter.UpdateCommand = cb.GetUpdateCommand

    End Sub

    ''' <summary>
    ''' Adds one row to ImportacióComptesTable and writes it at once with
    ''' ImportacióComptesAdapter.Update, returning True on success. Unlike the other AddRecord
    ''' methods it goes through the DataTable, so the new row is visible without a reload.
    ''' </summary>
    Public Function ImportacióComptes_AddRecord(xIC_Codi As String, xIC_Selec As Boolean, xIC_CodiA As String, xIC_DescA As String, xIC_NifA As String, xIC_ObsA As String,
                                                  xIC_CodiB As String, xIC_DescB As String, xIC_NifB As String, xIC_ObsB As String) As Boolean

        ImportacióComptes_AddRecord = False

        Try

            ' NewRow takes its columns from the table loaded by ImportacióComptes_BuidariObrir or
            ' _Refrescar; a column name missing there makes the Item assignment throw.
            ImportacióComptesRow = ImportacióComptesTable.NewRow

            With ImportacióComptesRow

                .Item("IC_Codi") = xIC_Codi
                .Item("IC_Selec") = xIC_Selec
                .Item("IC_CodiA") = xIC_CodiA
                .Item("IC_DescA") = xIC_DescA
                .Item("IC_NifA") = xIC_NifA
                .Item("IC_ObsA") = xIC_ObsA

                .Item("IC_CodiB") = xIC_CodiB
                .Item("IC_DescB") = xIC_DescB
                .Item("IC_NifB") = xIC_NifB
                .Item("IC_ObsB") = xIC_ObsB

                ' Rows.Add checks the IC_Codi key. A duplicate code throws ConstraintException,
                ' which is caught below, and False is returned without touching the database.
                ImportacióComptesTable.Rows.Add(ImportacióComptesRow)
                ' Update sends every pending change in the table, not just this row. If it throws,
                ' the row stays in the table marked as Added and is sent again by the next Update.
                ImportacióComptesAdapter.Update(ImportacióComptesTable)

            End With

            ImportacióComptes_AddRecord = True

        Catch ex As Exception

            MsgBox("clsGwWork  " & System.Reflection.MethodInfo.GetCurrentMethod.Name _
                       & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)

        End Try

    End Function

    ''' <summary>
    ''' Deletes all ResCliPro rows and returns True; no adapter or table is loaded for this table.
    ''' </summary>
    Public Function ResCliPro_BuidariObrir() As Boolean

        Dim Reg As Long

        ResCliPro_BuidariObrir = False

        Dim Sql As String = "Select * From ResCliPro"
        Try

            If ObrirConnexió() = False Then Exit Function

            Dim oComando As New OleDb.OleDbCommand("Delete From ResCliPro", Connexió)
            Reg = oComando.ExecuteNonQuery()
            ResCliPro_BuidariObrir = True

        Catch ex As Exception

            MessageBox.Show("ERROR buidant la taula 'ResCliPro' de la base de dades temporal" _
                    & fCR(1) & Camí _
                    & fCR(1) & ex.Message)

        End Try

        Return ResCliPro_BuidariObrir

    End Function

    ''' <summary>
    ''' Empties ResCliProNet and leaves an empty table keyed on RCP_Compte.
    ''' </summary>
    Public Function ResCliProNet_BuidariObrir() As Boolean

        Dim Sql As String

        Dim Reg As Long

        ResCliProNet_BuidariObrir = False

        Sql = "Select * From ResCliProNet"

        Try

            If ObrirConnexió() = False Then Exit Function

            ResCliProNetAdapter = New OleDb.OleDbDataAdapter(Sql, Connexió)

            Dim oComando As New OleDb.OleDbCommand("Delete From ResCliProNet", Connexió)
            ResCliProNetAdapter.DeleteCommand = oComando

            ResCliProNetTable = New DataTable

            ResCliProNetAdapter.Fill(ResCliProNetTable)

            ' Definim la clau pimària de la taula
            Dim pKey(0) As DataColumn
            With ResCliProNetTable
                pKey(0) = .Columns("RCP_Compte")
                .PrimaryKey = pKey
            End With

            Reg = ResCliProNetAdapter.DeleteCommand.ExecuteNonQuery

            ResCliProNetAdapter.Update(ResCliProNetTable)

            ResCliProNetTable.AcceptChanges()

            ResCliProNetTable.Clear()

            ' The builder commands are attached last, so the final DeleteCommand is the builder's
            ' per-row delete; it replaces the whole-table delete that was run just above.
            Dim cb As OleDb.OleDbCommandBuilder = New OleDb.OleDbCommandBuilder(ResCliProNetAdapter)
            ResCliProNetAdapter.InsertCommand = cb.GetInsertCommand
            ResCliProNetAdapter.UpdateCommand = cb.GetUpdateCommand
            ResCliProNetAdapter.DeleteCommand = cb.GetDeleteCommand

            ResCliProNet_BuidariObrir = True

        Catch ex As Exception

            MessageBox.Show("ERROR buidant la taula 'ResCliProNet' de la base de dades temporal" _
                    & fCR(1) & Camí _
                    & fCR(1) & ex.Message)

        End Try

        Return ResCliProNet_BuidariObrir

    End Function

    ''' <summary>
    ''' Empties RelacDespeses first, then loads its schema into an empty table keyed on RelDesId
    ''' with builder insert, update and delete commands. Rows added to RelacDespesesTable can then
    ''' be saved with RelacDespesesAdapter.Update.
    ''' </summary>
    Public Function RelacDespeses_BuidariObrir() As Boolean

        Dim Sql As String
        Dim Reg As Long

        RelacDespeses_BuidariObrir = False

        Try

            If ObrirConnexió() = False Then Exit Function

            ' Because the delete comes before the fill, no Clear is needed: the table is created
            ' with columns and no rows.
            Dim oComando As New OleDb.OleDbCommand("Delete From RelacDespeses", Connexió)
            Reg = oComando.ExecuteNonQuery()

            Sql = "Select * From RelacDespeses"
            RelacDespesesAdapter = New OleDb.OleDbDataAdapter(Sql, Connexió)
            RelacDespesesTable = New DataTable

            RelacDespesesAdapter.Fill(RelacDespesesTable)

            ' Definim la clau pimària de la taula
            Dim pKey(0) As DataColumn
            With RelacDespesesTable
                pKey(0) = .Columns("RelDesId")
                .PrimaryKey = pKey
            End With

            Dim cb As OleDb.OleDbCommandBuilder = New OleDb.OleDbCommandBuilder(RelacDespesesAdapter)
            RelacDespesesAdapter.InsertCommand = cb.GetInsertCommand
            RelacDespesesAdapter.UpdateCommand = cb.GetUpdateCommand
            RelacDespesesAdapter.DeleteCommand = cb.GetDeleteCommand

            RelacDespeses_BuidariObrir = True

        Catch ex As Exception

            MessageBox.Show("ERROR buidant la taula 'RelacDespeses' de la base de dades temporal" _
                       & fCR(1) & Camí _
                       & fCR(1) & ex.Message)
        End Try

        Return RelacDespeses_BuidariObrir

    End Function

    ''' <summary>
    ''' Loads RelacDespeses without deleting, ordered by xOrdre, with the same key and the same
    ''' three builder commands as RelacDespeses_BuidariObrir. Each call creates a new table object.
    ''' </summary>
    Public Function RelacDespeses_Obrir(xOrdre As String) As Boolean

        Dim Sql As String

        RelacDespeses_Obrir = False

        Try

            If ObrirConnexió() = False Then Exit Function

            ' xOrdre is placed after order by unchanged, so it must name valid columns such as
            ' "RelDesId". An invalid value makes Fill throw, and the method returns False after
            ' the message.
            Sql = "Select * From RelacDespeses order by " & xOrdre

            RelacDespesesAdapter = New OleDb.OleDbDataAdapter(Sql, Connexió)
            RelacDespesesTable = New DataTable

            RelacDespesesAdapter.Fill(RelacDespesesTable)

            ' Definim la clau pimària de la taula
            Dim pKey(0) As DataColumn
            With RelacDespesesTable
                pKey(0) = .Columns("RelDesId")
                .PrimaryKey = pKey
            End With

            Dim cb As OleDb.OleDbCommandBuilder = New OleDb.OleDbCommandBuilder(RelacDespesesAdapter)
            RelacDespesesAdapter.InsertCommand = cb.GetInsertCommand
            RelacDespesesAdapter.UpdateCommand = cb.GetUpdateCommand
            RelacDespesesAdapter.DeleteCommand = cb.GetDeleteCommand

            RelacDespeses_Obrir = True

        Catch ex As Exception

            MessageBox.Show("ClsGwWork  RelacDespeses_Obrir" _
                           & fCR(1) & Camí _
                           & fCR(1) & ex.Message)
        End Try

        Return RelacDespeses_Obrir

    End Function

    ''' <summary>
    ''' Returns True when Connexió is open. Every table method calls it first, except
    ''' BalOficialDetall_Obrir and the AddRecord methods. CadenaConnexió must already be set by
    ''' CreaDbTemporal.
    ''' </summary>
    Public Function ObrirConnexió() As Boolean

        ObrirConnexió = False

        Try

            ' An open connection is kept, so adapters and commands built earlier still hold a
            ' usable object. Otherwise the current one is closed if needed and a new one opened.
            If IsNothing(Connexió) = False Then
                If Connexió.State = ConnectionState.Open Then Return True
                ' A state other than Closed, such as Broken, is closed and disposed before a new
                ' object replaces it. Comparing with 0 tests for ConnectionState.Closed.
                If Connexió.State <> 0 Then
                    Connexió.Close()
                    Connexió.Dispose()
                End If
            End If

            Connexió = New OleDb.OleDbConnection(CadenaConnexió)
            Connexió.Open()

            ' Set from the actual state after Open. On any exception the message is shown and
            ' False is returned.
            ObrirConnexió = Connexió.State = ConnectionState.Open

        Catch ex As Exception

            MsgBox("clsGwWork  " & System.Reflection.MethodInfo.GetCurrentMethod.Name _
                   & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

        Return ObrirConnexió

    End Function

    ''' <summary>
    ''' Closes and disposes Connexió and returns True when it reports Closed afterwards. The object
    ''' stays assigned, so the next ObrirConnexió finds it Closed and creates a new one. Connexió
    ''' must not be Nothing, or the state check throws and False is returned after the message.
    ''' </summary>
    Public Function TancarConnexió() As Boolean

        TancarConnexió = False

        Try

            If Connexió.State <> 0 Then
                ' Està oberta . Se cierra la conexión.
                Connexió.Close()
            End If

            ' Dispose runs even when the connection was already closed, releasing the object
            ' before ObrirConnexió replaces it.
            Connexió.Dispose()

            TancarConnexió = (Connexió.State = ConnectionState.Closed)

        Catch ex As Exception

            MsgBox(ex.Message)

        End Try

        Return TancarConnexió

    End Function


End Class
