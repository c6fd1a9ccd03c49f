Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.IO
Imports System.IO.Compression
Imports System.Management
Imports Microsoft.Win32

''' <summary>
''' Holds the application's shared session, company and feature settings in public fields, plus
''' helpers used across the program. The helpers fill list controls, read and write settings in the
''' database and the registry, check permissions, spell amounts in words, gzip data, and keep the
''' in-memory ledger and item tables in step with edits. Database work goes through a clsdbConnect
''' created per call. TSLAutoSync copies unsynced sales from the local database (clsServerConnect)
''' to the live one (clsLive). UpdateDB upgrades the schema build by build and creates the Sync
''' column and delete-history table that TSLAutoSync reads. InWords, CheckPermission and UpdateDB's
''' backfills read module fields at call time, so those fields must be set first.
''' </summary>
Module mdlMain

    '************* Price Rounding***************
    Public GQtyRound As Integer = 2
    Public GPriceRound As Integer = 2
    Public GCurrencyRound As Integer = 2
    Public GBillAmountRound As Integer = 2
    ''' <summary>
    ''' Currency words used by InWords: the singular one when the whole part is exactly 1, the
    ''' plural one above that, and GPaise after the fractional part. Changing these changes the
    ''' spelled currency without touching InWords.
    ''' </summary>
    Public GRupee As String = "Rupee"
    Public GRupees As String = "Rupees"
    Public GPaise As String = "Paise"

    Public BarCode As Boolean
    Public GST As Boolean = True
    Public AdvancedSearch As Boolean = True
    Public FloodCessPer As Integer = 0

    Public TSStartDate As Date
    Public TSEndDate As Date

    Public GBarCodeENC As String = "ABCDEFGHIJ"

    Public GSummarizeInvoice As Boolean = True
    Public GFullPOS As Boolean = True
    Public GPOS As Boolean = True
    Public GPOSKOT As Boolean = True

    ''' <summary>
    ''' Members take the values 0 to 5 in declaration order. CheckPermission receives them as an
    ''' Int16 and maps each to a column of tblUserPermissions, with Edit reading the UPDATE column.
    ''' </summary>
    Public Enum PermissionAction
        View
        Create
        Edit
        Delete
        Cancel
        Print
    End Enum


    Public GWeightPrefix As String = "222"
    Public GPcsPrefix As String = "221"
    Public GQRPrefix As String = "$$"

    Public DataSource As String
    ''' <summary>
    ''' Trans is the transaction that RollbackOpenTrans inspects; it is shared by every caller of
    ''' this module.
    ''' </summary>
    Public Trans As MySqlTransaction
    Public cn As MySqlConnection

    Public BillWise As Boolean

    Public FixCFormat As String
    Public FixBFormat As String
    Public FixQFormat As String
    Public FixPFormat As String

    ''' <summary>
    ''' Loads the two-column query result into the control, choosing what to do from the control's
    ''' runtime type name. Option Strict Off lets Items, SelectedIndex and AutoCompleteCustomSource
    ''' bind late on the untyped parameter.
    ''' </summary>
    Public Sub FillItemData(ByVal ctl As Object, ByVal Query As String, Optional ByVal SelectFirst As Boolean = True)
        Try

            Dim db As New clsdbConnect
            Dim ds As DataSet
            ds = db.ExcuteSelectQuery(Query)
            ' The full type names are compared exactly, so a subclass of ComboBox matches none of
            ' the branches and is left untouched. Controls of any other type are also left
            ' untouched.
            If ctl.GetType.ToString = "System.Windows.Forms.ComboBox" Or ctl.GetType.ToString = "FlexCell.ComboBox" Then
                ctl.Items.Clear()
                For Each i As DataRow In ds.Tables(0).Rows
                    ' Column 0 becomes the item's Value and column 1 its displayed Description, so
                    ' the query must return at least two columns in that order.
                    ctl.Items.Add(New mdlMain.ValueDescriptionPair(CType(i.Item(0).ToString, String), CType(i.Item(1).ToString, String)))
                Next
                ' With SelectFirst and at least one row, index 0 is selected; an empty result
                ' leaves the combo with no selection.
                If SelectFirst Then
                    If ctl.Items.Count > 0 Then
                        ctl.SelectedIndex = 0
                    End If
                End If
            End If
            ' Only column 0 is used here. The autocomplete source is not cleared first, so
            ' repeated calls on the same TextBox accumulate entries.
            If ctl.GetType.ToString = "System.Windows.Forms.TextBox" Then
                For Each i As DataRow In ds.Tables(0).Rows
                    ctl.AutoCompleteCustomSource.Add(CType(i.Item(0).ToString, String))
                Next
            End If
            ' The same value/description items as the combo branch, but nothing is checked or
            ' selected.
            If ctl.GetType.ToString = "System.Windows.Forms.CheckedListBox" Then
                ctl.Items.Clear()
                For Each i As DataRow In ds.Tables(0).Rows
                    ctl.Items.Add(New mdlMain.ValueDescriptionPair(CType(i.Item(0).ToString, String), CType(i.Item(1).ToString, String)))
                Next
            End If
        Catch ex As Exception
            ' Any exception, from the query or from the control, is shown as a warning. The
            ' control keeps whatever items were added before the failure.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Appends one value/description item to a list control and shows its text. ValueMember is
    ''' stored boxed as an Integer, so readers of Value get an Integer here, but the String values
    ''' that FillItemData stores.
    ''' </summary>
    Public Sub AddItemData(ByVal ctl As Object, ByVal ValueMember As Integer, ByVal DisplayMember As String)
        ctl.Items.Add(New mdlMain.ValueDescriptionPair(CType(ValueMember, Integer), DisplayMember))
        ' The text is emptied before it is set, so the control goes through an actual text change
        ' even when DisplayMember equals the current text.
        ctl.text = ""
        ctl.Text = DisplayMember
    End Sub
    ''' <summary>
    ''' Meant for a KeyDown handler: Enter moves focus like Tab, and Shift+Enter moves it like
    ''' Shift+Tab. The keystroke is sent to whatever window has focus.
    ''' </summary>
    Public Sub SetFocus(ByVal e As KeyEventArgs)
        ' KeyCode 13 is the Return key.
        If e.KeyCode = 13 And Not e.Shift Then        'enter key
            SendKeys.Send("{TAB}") 'set focus to little send tab 
        End If
        ' In SendKeys syntax, "+" holds Shift, so this sends Shift+Tab and moves focus to the
        ' previous control.
        If e.KeyCode = Keys.Return And e.Shift Then        'shift + enter key
            SendKeys.Send("+{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' The comma-separated list without the entry and without empty entries: removing 1 from
    ''' "10,1,2" gives "10,2".
    ''' </summary>
    Public Function RemoveListEntry(ByVal List As String, ByVal Entry As String) As String
        ' Entries are compared as whole strings and are not trimmed. Removing "1" keeps "10", and
        ' " 1" with a leading space also stays.
        Return String.Join(",", List.Split(","c).Where(Function(s) s <> "" And s <> Entry).ToArray())
    End Function
    ''' <summary>
    ''' The panel's buttons are disposed with the images they loaded, so the image files are not
    ''' held open once the buttons are gone.
    ''' </summary>
    Public Sub DisposeButtons(ByVal Panel As Control)
        ' The loop runs backwards because disposing a child removes it from Panel.Controls, which
        ' shifts the indexes of the later controls.
        For i As Integer = Panel.Controls.Count - 1 To 0 Step -1
            Dim OldButton As Control = Panel.Controls(i)
            ' The image reference is read before the button is disposed, because disposing a
            ' control does not dispose its BackgroundImage.
            Dim OldImage As Image = OldButton.BackgroundImage
            OldButton.Dispose()
            If OldImage IsNot Nothing Then OldImage.Dispose()
        Next
    End Sub
    ''' <summary>
    ''' The date as yyyyMMdd text, which SQL Server reads the same way whatever its date format.
    ''' </summary>
    Public Function SqlDate(ByVal Value As Date) As String
        ' InvariantCulture keeps the output in Gregorian digits with no separators, whatever the
        ' user's regional settings.
        Return Value.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture)
    End Function
    ''' <summary>Rolls back and releases the shared transaction while it is still open.</summary>
    Public Sub RollbackOpenTrans()
        ' The transaction is rolled back and disposed only when Trans exists and still reports a
        ' connection; otherwise nothing happens. Trans keeps its reference after disposal.
        If Trans IsNot Nothing AndAlso Trans.Connection IsNot Nothing Then
            Trans.Rollback()
            Trans.Dispose()
        End If
    End Sub
    Public Function GetSystemName() As String
        ' This machine name is stamped into tblSettings.SystemName by SetSettings.
        Return My.Computer.Name

    End Function
    Public Function GetSettings(ByVal KeyName As String) As String
        Dim db As New clsdbConnect
        Dim s As String = ""
        Try
            ' Single quotes in the key are doubled so that the key stays inside the SQL string
            ' literal. An exception returns the initial empty string.
            s = db.GetValue("SELECT [KeyValue] FROM [tblSettings] WHERE [KeyName]='" & Replace(KeyName, "'", "''") & "'")
            Return s
        Catch ex As Exception
            Return s
        End Try

    End Function
    ''' <summary>
    ''' Reads the stored template for a voucher type and scheme, such as the rows written by the
    ''' SP_PrintScheme procedure that UpdateDB creates. There is no declared return type, so the
    ''' result is an Object, and Nothing on any exception.
    ''' </summary>
    Public Function GetPrintScheme(ByVal VchType As String, ByVal Scheme As String)
        Dim db As New clsdbConnect
        Dim s As Object = Nothing
        Try
            ' Both key values have their single quotes doubled before they are placed in the WHERE
            ' clause.
            s = db.GetPrintTemplate("SELECT [Template] FROM [tblPrintScheme] WHERE [Scheme]='" & Replace(Scheme, "'", "''") & "' AND [VchType]='" & Replace(VchType, "'", "''") & "'")
            Return s
        Catch ex As Exception
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Returns True when the current user's group may perform Action on Item. A refusal shows a
    ''' message only when Msg is set.
    ''' </summary>
    Public Function CheckPermission(ByVal Item As String, ByVal Action As Int16, Optional ByVal Msg As Boolean = True) As Boolean
        Try

            ' Any user group spelled ADMIN in any letter case gets every permission without a
            ' database lookup.
            If UCase(UserGroup) = "ADMIN" Then Return True

            Dim db As New clsdbConnect
            Dim ActionVar As String = ""
            ' Each enum value selects one bracketed column name. An Action outside 0 to 5 leaves
            ' the column list empty.
            If Action = PermissionAction.View Then
                ActionVar = "[VIEW]"
            End If
            If Action = PermissionAction.Create Then
                ActionVar = "[CREATE]"
            End If
            If Action = PermissionAction.Edit Then
                ActionVar = "[UPDATE]"
            End If
            If Action = PermissionAction.Delete Then
                ActionVar = "[DELETE]"
            End If
            If Action = PermissionAction.Cancel Then
                ActionVar = "[CANCEL]"
            End If
            If Action = PermissionAction.Print Then
                ActionVar = "[PRINT]"
            End If

            ' UserGroupId is a module field filled in elsewhere; it is concatenated as an integer.
            ' Item has its single quotes doubled.
            Dim SQL As String = "SELECT " & ActionVar & " FROM [tblUserPermissions] WHERE [UserGroupId]=" & UserGroupId & " AND [Permission]='" & Replace(Item, "'", "''") & "'"
            ' The permission counts as granted whenever db.Action returns True for this
            ' single-column query.
            If db.Action(SQL) Then
                Return True
            End If

            ' Reached when db.Action returns False. Msg only controls whether the refusal is
            ' announced; False is returned either way.
            If Msg Then MsgBox("You are not permitted to perform this action", MsgBoxStyle.Exclamation)
            Return False
        Catch ex As Exception
            ' On an exception the message box is shown even when Msg is False, and the check fails
            ' closed.
            MsgBox(ex.Message, MsgBoxStyle.Information)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Spells an amount in the Indian grouping of crore, lakh, thousand and hundred, then adds the
    ''' currency words and a paise part. The result is a String, although the function is declared
    ''' without a type.
    ''' </summary>
    Public Function InWords(ByVal amt As Object)
        Dim num1, num2, num3, net As Object
        Dim Uni(19) As String
        Dim Decn(9) As String
        Uni(1) = "One"
        Uni(2) = "Two"
        Uni(3) = "Three"
        Uni(4) = "Four"
        Uni(5) = "Five"
        Uni(6) = "Six"
        Uni(7) = "Seven"
        Uni(8) = "Eight"
        Uni(9) = "Nine"
        Uni(10) = "Ten"
        Uni(11) = "Eleven"
        Uni(12) = "Twelve"
        Uni(13) = "Thirteen"
        Uni(14) = "Fourteen"
        Uni(15) = "Fifteen"
        Uni(16) = "Sixteen"
        Uni(17) = "Seventeen"
        Uni(18) = "Eighteen"
        Uni(19) = "Nineteen"
        Decn(2) = "Twenty"
        Decn(3) = "Thirty"
        Decn(4) = "Fourty"
        Decn(5) = "Fifty"
        Decn(6) = "Sixty"
        Decn(7) = "Seventy"
        Decn(8) = "Eighty"
        Decn(9) = "Ninety"
        net = amt
        ' "FIXED" gives at least one digit before the point, exactly two after it, and no
        ' thousands separators, so the text has the shape digits.dd.
        net = Format(net, "FIXED")
        Dim leng As Integer
        leng = Len(net)
        ' Left-padding with spaces to 12 characters lines the text up as CCLLTTHUU.PP: two crore
        ' digits, two lakh digits, two thousand digits, one hundreds digit, two units digits and
        ' two paise digits. Texts longer than 12 characters are not padded, and the groups then
        ' shift.
        If leng < 12 Then
            net = Space(12 - leng) & net
        End If
        ' Each pass reads the next two-character group and then drops it, so the passes handle
        ' crore, lakh and thousand in turn. Val reads a space as nothing, so "  " is 0 and " 2" is
        ' 2.
        For Counter = 1 To 3
            ' A group from 1 to 19 maps straight into Uni; a group of 0 adds nothing at all, not
            ' even its scale word.
            If Val(Left(net, 2)) < 20 And Val(Left(net, 2)) > 0 Then
                num2 = num2 & Uni(Val(Left(net, 2)))
            Else
                If Val(Left(net, 2)) > 19 Then
                    ' Twenty and above take the tens word from the first digit and the units word
                    ' from the second. Index 0 of both arrays is Nothing and concatenates as empty
                    ' text, so 50 gives just "Fifty". The two words are joined with no space.
                    num2 = num2 & Decn(Val(Left(net, 1)))
                    num2 = num2 & Uni(Val(Right(Left(net, 2), 1)))
                End If

            End If
            ' A scale word is added only when its group is non-zero. Trace 250075.50: padded to "
            ' 250075.50", the crore group is "  " (skipped), the lakh group is " 2" ("Two Lakh"),
            ' and the thousand group is "50" ("Fifty Thousand").
            If Counter = 1 And Val(Left(net, 2)) > 0 Then
                num2 = num2 & " Crore "
            Else
                If Counter = 2 And Val(Left(net, 2)) > 0 Then
                    num2 = num2 & " Lakh "
                Else
                    If Counter = 3 And Val(Left(net, 2)) > 0 Then
                        num2 = num2 & " Thousand "
                    End If
                End If
            End If
            ' Mid(net, 3) drops the two characters just handled, leaving the next group at the
            ' front.
            net = Mid(net, 3)
        Next
        ' The single hundreds digit. Continuing the trace, "075.50" has "0" here, so no Hundred is
        ' added.
        If Val(Left(net, 1)) > 0 Then
            num2 = num2 & (Uni(Val(Left(net, 1))) & " Hundred ")
        End If
        ' The units pair. In the trace this leaves "75.50", which adds "Seventy" and "Five".
        net = Mid(net, 2)
        If Val(Left(net, 2)) < 20 And Val(Left(net, 2)) > 0 Then
            num2 = num2 & Uni(Val(Left(net, 2)))
        Else
            If Val(Left(net, 2)) > 19 Then
                num2 = num2 & Decn(Val(Left(net, 1)))
                num2 = num2 & Uni(Val(Right(Left(net, 2), 1)))
            End If
        End If
        ' Mid(net, 4) skips the two units digits and the point, leaving just the two paise digits,
        ' "50" in the trace. Next, the rupee word is chosen from the whole part only: plural above
        ' 1, singular at exactly 1, and none at 0.
        net = Mid(net, 4)
        '-------- Decimal
        If Fix(Val(Format(amt, "FIXED"))) > 1 Then
            num2 = num2 & " " & GRupees & " "
        ElseIf Fix(Val(Format(amt, "FIXED"))) = 1 Then
            num2 = num2 & " " & GRupee & " "
        End If

        ' The paise part is added only when the two paise digits are non-zero, using the same
        ' under-20 and tens rules. The trace ends with "And Fifty Paise".
        If Val(net) > 0 Then
            num2 = num2 & " And "
            If Val(Left(net, 2)) < 20 And Val(Left(net, 2)) > 0 Then
                num2 = num2 & Uni(Val(Left(net, 2)))
            Else
                If Val(Left(net, 2)) > 19 Then
                    num2 = num2 & Decn(Val(Left(net, 1)))
                    num2 = num2 & Uni(Val(Right(Left(net, 2), 1)))
                End If
            End If
            num2 = num2 & " " & GPaise & " "
        End If
        '-----------------


        net = amt
        ' The amount is formatted afresh because net has been consumed. Any positive value gets "
        ' Only"; zero or a negative amount replaces everything with "Zero".
        net = Format(net, "FIXED")  '********  2 decimal
        If Val(net) > 0 Then
            num2 = num2 & " Only"
        Else
            num2 = "Zero"
        End If

        Return num2

    End Function
    ''' <summary>
    ''' Stores one key by deleting every existing row with that KeyName and then inserting a fresh
    ''' row. This leaves a single row per key, tagged with this machine's name.
    ''' </summary>
    Public Sub SetSettings(ByVal KeyName As String, ByVal KeyValue As String)
        Dim db As New clsdbConnect
        Try
            ' The delete ignores SystemName, so a value saved on one machine replaces the value
            ' saved by any other machine.
            db.ExecuteQuery("DELETE FROM [tblSettings] WHERE [KeyName]='" & Replace(KeyName, "'", "''") & "'")
            ' The row ID comes from db.GetMaxID on the ID column. It is read after the delete, so
            ' the removed row's ID does not affect it.
            Dim ID As Integer = db.GetMaxID("[ID]", "[tblSettings]")
            ' Only the key and the value have their quotes doubled; the machine name is inserted
            ' as it stands.
            db.ExecuteQuery("INSERT INTO [tblSettings]([ID],[KeyName],[KeyValue],[SystemName]) VALUES('" & ID & "','" & Replace(KeyName, "'", "''") & "','" & Replace(KeyValue, "'", "''") & "','" & GetSystemName() & "')")

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Writes a string value under HKEY_LOCAL_MACHINE\Software, in the application's key and then
    ''' Section. Each level is created if missing before the next level is opened for writing. There
    ''' is no Try here, so a registry access error reaches the caller.
    ''' </summary>
    Public Sub SetRegValue(ByVal Section As String, ByVal Key As String, ByVal Value As String)
        Dim rMachine As RegistryKey
        ' CreateSubKey opens the key when it already exists, so these steps are harmless on later
        ' calls.
        rMachine = Registry.LocalMachine.OpenSubKey("Software", True)
        rMachine.CreateSubKey("RALVOVAN")
        rMachine.Close()
        rMachine = Registry.LocalMachine.OpenSubKey("Software\RALVOVAN", True)
        rMachine.CreateSubKey(Section)
        rMachine.Close()
        rMachine = Registry.LocalMachine.OpenSubKey("Software\RALVOVAN\" & Section, True)
        rMachine.SetValue(Key, Value)
        rMachine.Close()
    End Sub
    ''' <summary>
    ''' Returns the value as a String inside an Object, or an empty string when either the section
    ''' key or the value is missing.
    ''' </summary>
    Public Function GetRegValue(ByVal Section As String, ByVal Key As String)
        Dim Value As String
        Dim rMachine As RegistryKey
        ' Creating the keys needs write access to HKEY_LOCAL_MACHINE. Access-denied errors are
        ' swallowed so that users without that right can still read existing values.
        Try
            rMachine = Registry.LocalMachine.OpenSubKey("Software", True)
            rMachine.CreateSubKey("RALVOVAN")
            rMachine.Close()
            rMachine = Registry.LocalMachine.OpenSubKey("Software\RALVOVAN", True)
            rMachine.CreateSubKey(Section)
            rMachine.Close()
        Catch ex As System.Security.SecurityException
        Catch ex As UnauthorizedAccessException
        End Try
        ' The section is opened read-only, which succeeds without write rights.
        rMachine = Registry.LocalMachine.OpenSubKey("Software\RALVOVAN\" & Section, False)
        If rMachine Is Nothing Then Return ""
        ' GetValue's default of "" covers a missing value name under an existing section.
        Value = CType(rMachine.GetValue(Key, ""), String)
        rMachine.Close()
        Return Value
    End Function
    ''' <summary>
    ''' Appends one ledger to the in-memory dtLedger. dtLedger must already have these five columns.
    ''' Any error, including dtLedger being Nothing, is ignored silently.
    ''' </summary>
    Public Sub LMRowsAdd(ByVal LID As Integer, ByVal LedgerName As String, ByVal AliasName As String, ByVal AccountGroupID As Integer, ByVal AccountGroup As String)
        Try
            Dim NewRow As DataRow
            NewRow = dtLedger.NewRow
            NewRow("LedgerID") = LID
            NewRow("LedgerName") = LedgerName
            NewRow("AliasName") = AliasName
            NewRow("AccountGroupID") = AccountGroupID
            NewRow("AccountGroup") = AccountGroup
            dtLedger.Rows.Add(NewRow)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Rewrites every dtLedger row whose LedgerID equals LID. An ID with no match changes nothing,
    ''' and errors are ignored silently.
    ''' </summary>
    Public Sub LMRowsUpdate(ByVal LID As Integer, ByVal LedgerName As String, ByVal AliasName As String, ByVal AccountGroupID As Integer, ByVal AccountGroup As String)
        Try
            For Each myrow As DataRow In dtLedger.Rows
                If myrow("LedgerID") = LID Then
                    myrow("LedgerName") = LedgerName
                    myrow("AliasName") = AliasName
                    myrow("AccountGroupID") = AccountGroupID
                    myrow("AccountGroup") = AccountGroup
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Removes only the first dtLedger row with this LedgerID; when none matches, nothing happens.
    ''' </summary>
    Public Sub LMRowsRemove(ByVal LID As Integer)
        Try
            Dim x As Integer = 0
            Dim b As Boolean
            ' Exit For leaves x at the matching index. When the loop finishes without a match, x
            ' ends at Rows.Count, so the flag b is what keeps RemoveAt from using that
            ' out-of-range index.
            For x = 0 To dtLedger.Rows.Count - 1
                If dtLedger.Rows(x)("LedgerID") = LID Then
                    b = True
                    Exit For
                End If
            Next
            If b = True Then
                dtLedger.Rows.RemoveAt(x)
            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Gzips a byte array in memory.
    ''' </summary>
    Public Function Compress(ByVal data As Byte()) As Byte()
        Using compressedStream As New MemoryStream()
            Using originalStream As New MemoryStream(data)
                Using compressor As New GZipStream(compressedStream, CompressionMode.Compress)
                    ' The compressor must be disposed, at the end of its Using, before ToArray.
                    ' Disposal writes the final gzip block and footer, and without it the output
                    ' would be truncated.
                    originalStream.CopyTo(compressor)
                End Using
            End Using

            ' Disposing the GZipStream also closes compressedStream, but MemoryStream.ToArray
            ' still returns the bytes after the stream is closed.
            Return compressedStream.ToArray()
        End Using
    End Function
    Public Function CompressString(ByVal s As String, ByVal encoding As System.Text.Encoding) As Byte()
        Return Compress(encoding.GetBytes(s))
    End Function
    ''' <summary>
    ''' Gzip and then Base64, giving text that fits a string column. To reverse it, decode with
    ''' Convert.FromBase64String, call Decompress on the bytes, and decode the text with the same
    ''' encoding.
    ''' </summary>
    Public Function CompressStringToBase64(ByVal s As String, ByVal encoding As System.Text.Encoding) As String
        Return System.Convert.ToBase64String(CompressString(s, encoding))
    End Function

    ''' <summary>
    ''' Reads the whole gzip stream into a byte array. Input that is not gzip data raises
    ''' InvalidDataException.
    ''' </summary>
    Public Function Decompress(ByVal source As System.IO.Stream) As Byte()
        ' Disposing the GZipStream also closes the source stream, so the caller's stream cannot be
        ' used after this call.
        Using decompressor As New GZipStream(source, CompressionMode.Decompress)
            Using decompressedStream As New System.IO.MemoryStream()
                decompressor.CopyTo(decompressedStream)
                Return decompressedStream.ToArray()
            End Using
        End Using
    End Function
    ''' <summary>
    ''' Wraps the bytes in a MemoryStream for the stream overload. That overload closes the stream,
    ''' and the later dispose here is harmless.
    ''' </summary>
    Public Function Decompress(ByVal data As Byte()) As Byte()
        Using compressedStream As New System.IO.MemoryStream(data)
            Return Decompress(compressedStream)
        End Using
    End Function
    ''' <summary>
    ''' The encoding must match the one used when compressing, or the decoded text will be wrong.
    ''' </summary>
    Public Function DecompressString(ByVal source As System.IO.Stream, ByVal encoding As System.Text.Encoding) As String
        Return encoding.GetString(Decompress(source))
    End Function
    ''' <summary>
    ''' Appends one item to the in-memory dtIM. dtIM must already have these four columns, and
    ''' errors are ignored silently.
    ''' </summary>
    Public Sub IMRowsAdd(ByVal ItemID As Integer, ByVal ItemCode As String, ByVal ItemName As String, ByVal Active As Boolean)
        Try
            Dim NewRow As DataRow
            NewRow = dtIM.NewRow
            NewRow("ItemID") = ItemID
            NewRow("ItemCode") = ItemCode
            NewRow("ItemName") = ItemName
            NewRow("Active") = Active
            dtIM.Rows.Add(NewRow)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Rewrites every dtIM row with this ItemID. With no match nothing changes, and errors are
    ''' ignored silently.
    ''' </summary>
    Public Sub IMRowsUpdate(ByVal ItemID As Integer, ByVal ItemCode As String, ByVal ItemName As String, ByVal Active As Boolean)
        Try
            For Each myrow As DataRow In dtIM.Rows
                If myrow("ItemID") = ItemID Then
                    myrow("ItemCode") = ItemCode
                    myrow("ItemName") = ItemName
                    myrow("Active") = Active
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Removes only the first dtIM row with this ItemID, in the same way as LMRowsRemove.
    ''' </summary>
    Public Sub IMRowsRemove(ByVal ItemID As Integer)
        Try
            Dim x As Integer = 0
            Dim b As Boolean
            For x = 0 To dtIM.Rows.Count - 1
                If dtIM.Rows(x)("ItemID") = ItemID Then
                    b = True
                    Exit For
                End If
            Next
            ' As in LMRowsRemove, b keeps RemoveAt from using x after a loop that ended with no
            ' match.
            If b = True Then
                dtIM.Rows.RemoveAt(x)
            End If

        Catch ex As Exception

        End Try
    End Sub

    ' *****************************************************
    Public UserID As Integer
    Public UserName As String
    Public Password As String

    Public UserGroupId As Integer
    Public UserGroup As String
    Public DisplayName As String

    Public GPrintMNFBarcode As Boolean
    Public GPermissionSet As String

    '*****************************************************
    Public GPurchaseSalesOrder As Boolean
    Public GDeliveryReceiptNote As Boolean
    Public GOrderProcessing As Boolean
    Public GNoteProcessing As Boolean
    Public GJournalContra As Boolean
    Public GPhysicalStock As Boolean
    Public GProduction As Boolean
    Public GLocalPurchase As Boolean
    Public GServiceReceipt As Boolean

    Public GPrefixPOS As String
    Public GPrefixSales As String
    Public GPrefixPettySales As String

    Public GCategoryKOTPrint As Boolean
    Public GRecipeManager As Boolean
    Public GCounter As Boolean

    Public GSingleTableKOT As Boolean = True

    Public GItemDiscount As Boolean
    Public GItemDescription As Boolean
    Public GLockMixedMode As Boolean
    Public GEditKOTRate As Boolean
    Public GMailAddress As String
    Public GMailPassword As String
    Public GShowCess As Boolean
    Public GWarnItemExist As Boolean
    Public GHidePRate As Boolean

    ''' <summary>
    ''' Members without an explicit value continue from the one before them: Capital is 2 and
    ''' PurchaseReturn 8, GSTPaid is 23 and OtherExpense 25.
    ''' </summary>
    Public Enum LI
        OpeningBalance = 1
        Capital
        Cash
        Bank
        Sales
        Purchase
        SalesReturn
        PurchaseReturn
        GSTCollected = 22
        GSTPaid
        OtherIncome
        OtherExpense
        FreightCharges = 31
        CustomsDuty = 33
    End Enum

    ''' <summary>
    ''' UpdateDB copies these into the new tblCompanyMaster TSStartDate and TSEndDate columns, so
    ''' they must be loaded before UpdateDB runs.
    ''' </summary>
    Public FyStartDate As Date
    Public FyEndDate As Date
    Public LoginDate As Date
    ''' <summary>
    ''' In-memory ledger list maintained by LMRowsAdd, LMRowsUpdate and LMRowsRemove.
    ''' </summary>
    Public dtLedger As DataTable
    '***********************************Company Details*********************************************
    Public GCompanyCode As String
    Public GCompanyName As String
    Public GCompanyAddress As String
    Public GCompanyGSTIN As String
    Public GCompanyState As String
    Public IsRegistered As Boolean
    Public LicenseKey As String

    Public MultiUser As Boolean
    Public MultipleBatchRate As Boolean
    Public GLockSaleRate As Boolean
    ''' <summary>
    ''' In-memory item list maintained by IMRowsAdd, IMRowsUpdate and IMRowsRemove.
    ''' </summary>
    Public dtIM As DataTable
    Public GAutoRoundoff As Boolean
    Public GExpiry As Boolean
    Public acsItem As AutoCompleteStringCollection
    Public PNAME As String
    ''' <summary>
    ''' TSLAutoSync uses this name to qualify the local tables it reads and marks.
    ''' </summary>
    Public DataBaseName As String = "YSGDEMO"

    Public GPrintMessage As Boolean
    Public GKOTLock As Boolean
    Public GLiveAppUrl As String

    Public GPettyPOS As Boolean
    Public GOpeningStock As Boolean
    Public GCashDesk As Boolean
    Public GUpdateItemRate As Boolean
    Public GPriceList As Boolean
    Public GFree As Boolean
    Public GSales As Boolean
    Public GKOT As Boolean
    Public GPettySales As Boolean
    Public GQuotation As Boolean
    Public GDebitCreditNote As Boolean
    Public GKeypadSound As Boolean
    Public GSetFocustoQty As Boolean
    Public GLockTaxType As Boolean
    Public GFloor As Boolean
    Public GResetInvNo As Boolean
    Public GModifiers As Boolean
    Public ServerModel As String = "SERVER"
    Public GPriceRangeLimit As Boolean
    Public GLockDate As Boolean
    Public GSecondDisplay As Boolean
    Public GTSLive As Boolean
    Public GTSLUserName As String
    Public GTSLPassword As String

    Public GTSLAutoSync As Boolean

    Public GAutoBackup As Boolean = True
    ''' <summary>
    ''' Evaluated once, when the module is first used, as a Backup folder under the program's
    ''' startup folder.
    ''' </summary>
    Public GAutoBackupPath As String = Application.StartupPath & "\Backup"

    ''' <summary>
    ''' Pushes local sales and POS changes to the live database in two phases. First it removes
    ''' deleted vouchers from the live database, then it copies every unsynced invoice with its item
    ''' lines. Local rows are marked Sync only after their live work is done. An interrupted run
    ''' therefore leaves the remaining rows at False, and they are retried on the next call.
    ''' </summary>
    Public Sub TSLAutoSync()

        ' No network means nothing to do; the rows stay unsynced for a later call.
        If My.Computer.Network.IsAvailable = False Then
            Exit Sub
        End If

        Try
            Dim cs As New clsServerConnect
            Dim cl As New clsLive


            Dim dt As DataTable
            ' Looks up the live account with the stored GTSLUserName and GTSLPassword. Quotes are
            ' doubled in both values.
            dt = cl.GetDataTable("SELECT [UserId],[Active] FROM [RSTLive].[dbo].[tblUser] WHERE [UserName]='" & Replace(GTSLUserName, "'", "''") & "' AND [Password]='" & Replace(GTSLPassword, "'", "''") & "'")

            Dim Uid As Integer
            Dim Active As Boolean

            ' With several matching rows, the last one wins. With none, Active stays False and the
            ' sync stops below.
            For Each r As DataRow In dt.Rows
                Uid = r("UserId")
                Active = r("Active")
            Next

            ' An inactive account, or one that was not found, skips both phases.
            If Active = False Then
                Exit Sub
            End If
            ' Deleted Sales and POS vouchers that have not yet been pushed are listed from the
            ' history table that UpdateDB creates in build 5.
            dt = cs.GetDataTable("SELECT [VchID],[VchType] FROM [" & DataBaseName & "].[dbo].[tblDeleteTransHistory] WHERE ([VchType]='Sales' OR [VchType]='POS') AND [Sync]='False' ORDER BY [VchId]")
            For Each r As DataRow In dt.Rows
                If IsDBNull(r("VchID")) <> True Then
                    ' The live header and item rows are removed for this user and invoice, and the
                    ' history row is then marked Sync so it is not sent again.
                    cl.ExecuteQuery("DELETE FROM [RSTLive].[dbo].[tblSales] WHERE [UserId]=" & Uid & " AND [InvId]=" & r("VchID"))
                    cl.ExecuteQuery("DELETE FROM [RSTLive].[dbo].[tblSalesItem] WHERE [UserId]=@p0 AND [InvId]=@p1", Uid, r("VchID"))
                    cs.Execute("UPDATE [" & DataBaseName & "].[dbo].[tblDeleteTransHistory] SET [Sync] ='True' WHERE ([VchType]='Sales' OR [VchType]='POS') AND [VchId] =" & r("VchID"), True)
                End If
            Next
            ' Lets the UI process pending messages between the two phases.
            Application.DoEvents()
            ' Unsynced Sales and POS invoices are taken in InvId order; the Sync column is added
            ' to tblSales by UpdateDB build 5.
            dt = cs.GetDataTable("SELECT [InvId],[InvNo],[InvDate],[Qty],[Party],[BillAmt] FROM [" & DataBaseName & "].[dbo].[tblSales] WHERE ([VchType]='Sales' OR [VchType]='POS') AND [Sync]='False' ORDER BY [InvId]")
            For Each r As DataRow In dt.Rows
                ' Any earlier live copy of the invoice is deleted first, so re-sending an edited
                ' or retried invoice replaces it instead of duplicating it.
                cl.ExecuteQuery("DELETE FROM [RSTLive].[dbo].[tblSales] WHERE [UserId]=" & Uid & " AND [InvId]=" & r("InvID"))
                cl.ExecuteQuery("DELETE FROM [RSTLive].[dbo].[tblSalesItem] WHERE [UserId]=@p0 AND [InvId]=@p1", Uid, r("InvID"))

                ' Text fields have their quotes doubled, and Qty and BillAmt pass through Val,
                ' which gives 0 for text that does not start with a number.
                cl.ExecuteQuery("INSERT INTO [RSTLive].[dbo].[tblSales] ([InvId],[InvNo],[InvDate],[Party],[Qty],[BillAmt],[UserID]) VALUES (" & r("InvID") & ",'" & Replace(r("InvNo").ToString, "'", "''") & "','" & r("InvDate").ToString & "','" & Replace(r("Party").ToString, "'", "''") & "'," & Val(r("Qty")) & "," & Val(r("BillAmt")) & "," & Uid & ")")
                Dim dts As DataTable
                ' The item lines come from the local tblSalesDetails for the same InvID and are
                ' inserted one row at a time.
                dts = cs.GetDataTable("SELECT [InvID],[ItemId],[ItemCode],[ItemName],[Qty],[Rate],[Amount] FROM [" & DataBaseName & "].[dbo].[tblSalesDetails] WHERE [InvID]=" & r("InvID").ToString)
                For Each rs As DataRow In dts.Rows
                    cl.ExecuteQuery("INSERT INTO [RSTLive].[dbo].[tblSalesItem] ([InvID],[ItemID],[ItemCode],[ItemName],[Qty],[Rate],[Amount],[UserID]) VALUES (" & rs("InvID") & "," & rs("ItemID") & ",'" & Replace(rs("ItemCode").ToString, "'", "''") & "','" & Replace(rs("ItemName").ToString, "'", "''") & "'," & rs("Qty") & "," & rs("Rate") & "," & rs("Amount") & "," & Uid & ")")
                Next rs
                ' Marked only after the header and all item lines are inserted.
                cs.Execute("UPDATE [" & DataBaseName & "].[dbo].[tblSales] SET [Sync] ='True' WHERE [InvId] =" & r("InvID"), True)
            Next
            ' All exceptions are swallowed, so a failed sync gives no message and leaves the
            ' unfinished rows at Sync False.
            Application.DoEvents()


        Catch ex As Exception
        End Try

    End Sub
    '***********************************************************************************************
    Public Sub UpdateDB(Optional ByVal Msg As Boolean = True, Optional ByVal DBName As String = "", Optional ByVal flgVer As Boolean = False)
        ' Upgrades a database schema, by default the one clsdbConnect connects to or else the
        ' named one. Each build block adds columns, tables, a procedure and triggers, and then
        ' records the next build number in tblVersion.
        Dim db As clsdbConnect
        If DBName = "" Then
            db = New clsdbConnect
        Else
            db = New clsdbConnect(DBName)
        End If
        Dim Flag As Boolean = False

        ' With flgVer False, Ver stays 0 and every block runs from Build1. The steps are written
        ' so that a repeat run is harmless.
        Dim Ver As Integer = 0
        If flgVer Then
            Ver = db.GetID("SELECT [Build] FROM [tblVersion]")
        End If

        ' Builds 1 to 6 jump to their label. A build number not listed, including 0, matches no
        ' GoTo and falls through to Build1.
        Select Case Ver
            Case 0
            Case 1
                GoTo Build1
            Case 2
                GoTo Build2
            Case 3
                GoTo Build3
            Case 4
                GoTo Build4
            Case 5
                GoTo Build5
            Case 6
                GoTo Build6
        End Select

Build1:
        ' Each backfill runs only when its ALTER ... ADD reports success. Because the ALTER fails
        ' once the column exists, existing data is filled only once. Flag records that at least
        ' one column was added.
        If db.Execute("ALTER TABLE [tblCategories] ADD [SalesItem] [bit] NULL,[Printer] [varchar](30) NULL", False) Then
            db.Execute("UPDATE [tblCategories] SET [SalesItem]='True',[Printer]='NONE'", False)
            Flag = True
        End If
        ' CREATE TABLE fails once the table exists, and that failure is ignored, so the statement
        ' can be repeated. Creating tables does not set Flag.
        db.Execute("CREATE TABLE [tblPack]([PackId] [int] NULL,[ItemId] [int] NULL,[ItemCode] [varchar](50) NULL,[ItemName] [varchar](100) NULL,[UserId] [int] NULL,[Date] [datetime] NULL)", False)
        db.Execute("CREATE TABLE [tblPackDetails]([PackId] [int] NULL,[SlNo] [int] NULL,[ItemId] [int] NULL,[ItemCode] [varchar](50) NULL,[ItemName] [varchar](100) NULL,[Qty] [float] NULL)", False)
        If db.Execute("ALTER TABLE [tblPurchaseItem] ADD [PackId] [int] NULL", False) Then
            db.Execute("UPDATE [tblPurchaseItem] SET [PackId]=0", False)
            Flag = True
        End If
        If db.Execute("ALTER TABLE [tblSalesItem] ADD [PackId] [int] NULL", False) Then
            db.Execute("UPDATE [tblSalesItem] SET [PackId]=0", False)
            Flag = True
        End If
        If db.Execute("ALTER TABLE [tblTable] ADD [LedgerId] [int] NULL,[LedgerName] [varchar](50) NULL,[DiscountPer] [float] NULL,[ExtraCharge] [float] NULL", False) Then
            db.Execute("UPDATE [tblTable] SET [LedgerId]=100,[LedgerName]='<GENERAL CUSTOMER>',[DiscountPer]=0,[ExtraCharge]=0", False)
            Flag = True
        End If
        If db.Execute("ALTER TABLE [tblSales] ADD [ExtraCharge] [float] NULL", False) Then
            db.Execute("UPDATE [tblSales] SET [ExtraCharge]=0", False)
            Flag = True
        End If

        If db.Execute("ALTER TABLE [tblSalesDetails] ADD [TaxPer] [float] NULL", False) Then
            db.Execute("UPDATE [tblSalesDetails] SET [TaxPer]=[CGSTPer]+[SGSTPer]", False)
            Flag = True
        End If
        If db.Execute("ALTER TABLE [tblPurchaseDetails] ADD [TaxPer] [float] NULL", False) Then
            db.Execute("UPDATE [tblPurchaseDetails] SET [TaxPer]=[CGSTPer]+[SGSTPer]", False)
            Flag = True
        End If
        If db.Execute("ALTER TABLE [tblStockJournalDetails] ADD [TaxPer] [float] NULL", False) Then
            db.Execute("UPDATE [tblStockJournalDetails] SET [TaxPer]=[CGSTPer]+[SGSTPer]", False)
            Flag = True
        End If
        If db.Execute("ALTER TABLE [tblSales] ADD [NOP] [Varchar](10) NULL", False) Then
            db.Execute("UPDATE [tblSales] SET [NOP]=''", False)
            Flag = True
        End If
        ' This ALTER COLUMN is not guarded by a result and runs on every pass through Build1.
        db.Execute("ALTER TABLE [tblSales] ALTER COLUMN [NOP] [float] NULL", False)

        ' Recording the next build lets a later call with flgVer True start at Build2.
        db.Execute("UPDATE [tblVersion] SET [Build] = 2", False)
Build2:
        If db.Execute("ALTER TABLE [tblSales] ADD [TableList] [Varchar](50) NULL,[OrderList] [Varchar](50) NULL", False) Then
            db.Execute("UPDATE [tblSales] SET [TableList]='',[OrderList]=''", False)
            Flag = True
        End If

        If db.Execute("ALTER TABLE [tblOrderDetails] ADD [Description] [Varchar](200) NULL", False) Then
            db.Execute("UPDATE [tblOrderDetails] SET [Description]=''", False)
            Flag = True
        End If

        If db.Execute("ALTER TABLE [tblSales] ADD [TokenDate] [datetime] NULL,[TokenNo] [int] NULL", False) Then
            db.Execute("UPDATE [tblSales] SET [TokenDate]=[Date],[TokenNo]=0", False)
            Flag = True
        End If
        db.Execute("ALTER TABLE [tblSalesDetails] ALTER COLUMN [Description] [nvarchar](100) NULL", False)
        db.Execute("CREATE TABLE [tblPrinterCategory]([Printer] [varchar](30) NULL,[CategoryID] [int] NULL,[Category] [varchar](50) NULL)", False)
        If db.Execute("ALTER TABLE [tblSales] ADD [Address] varchar(200) NULL,[MobileNo] [varchar](20) NULL", False) Then
            db.Execute("UPDATE [tblSales] SET [Address]='',[MobileNo]=''", False)
            Flag = True
        End If
        If db.Execute("ALTER TABLE [tblSales] ADD [PayMethod] [varchar](20) NULL,[UPIAmount] [money] NULL", False) Then
            ' Rows whose MOP is Cash or Credit become Cash, and Mixed becomes Card; rows with any
            ' other MOP keep a NULL PayMethod.
            db.Execute("UPDATE [tblSales] SET [PayMethod]='Cash' WHERE [MOP]='Cash' OR [MOP]='Credit'", False)
            Flag = True

            db.Execute("UPDATE [tblSales] SET [PayMethod]='Card' WHERE [MOP]='Mixed'", False)
            Flag = True
        End If

        If db.Execute("ALTER TABLE [tblOrder] ADD [Address] varchar(200) NULL,[MobileNo] [varchar](20) NULL", False) Then
            db.Execute("UPDATE [tblOrder] SET [Address]='',[MobileNo]=''", False)
            Flag = True
        End If

        db.Execute("UPDATE [tblVersion] SET [Build] = 3", False)
Build3:
        If db.Execute("ALTER TABLE [tblSales] ADD [DeliveryCharge] [money] NULL", False) Then
            db.Execute("UPDATE [tblSales] SET [DeliveryCharge]=0", False)
            Flag = True
        End If

        db.Execute("ALTER TABLE [tblSales] ALTER COLUMN [TableList] VARCHAR (100) NULL", False)
        db.Execute("ALTER TABLE [tblSales] ALTER COLUMN [OrderList] VARCHAR (200) NULL", False)
        If db.Execute("ALTER TABLE [tblHSN] ADD [GSTPer] [float] NULL", False) Then
            db.Execute("UPDATE [tblHSN] SET [GSTPer]=[IGSTPer]", False)
            Flag = True
        End If
        If db.Execute("ALTER TABLE [tblSales] ADD [PartyGSTIN] [varchar](20) NULL", False) Then
            db.Execute("UPDATE [tblSales] SET [PartyGSTIN]=''", False)
            Flag = True
        End If

        If db.Execute("ALTER TABLE [tblTable] ADD [ServiceChargePer] [float] NULL", False) Then
            db.Execute("UPDATE [tblTable] SET [ServiceChargePer]=0", False)
            Flag = True
        End If

        db.Execute("CREATE TABLE [tblPrintScheme]([VchType] [varchar](20) NULL,[Scheme] [varchar](20) NULL,[Template] [varbinary](5000) NULL)", False)

        ' The procedure replaces any stored template for the same voucher type and scheme;
        ' GetPrintScheme reads these rows. CREATE PROCEDURE fails once the procedure exists, so
        ' only the first run creates it.
        Dim SPQuery = "CREATE PROCEDURE [SP_PrintScheme] @VchType varchar(20),@Scheme  varchar(20),@Template varbinary(5000) " & _
                      "AS BEGIN " & _
                      "DELETE FROM [tblPrintScheme] WHERE [Scheme]=@Scheme AND [VchType]=@VchType " & _
                      "INSERT INTO [tblPrintScheme] ([VchType],[Scheme],[Template])  " & _
                      "VALUES (@VchType,@Scheme,@Template) " & _
                       "END "

        db.Execute(SPQuery, False)

        If db.Execute("ALTER TABLE [tblTable] ADD [Floor] [varchar](20) NULL", False) Then
            db.Execute("UPDATE [tblTable] SET [Floor]='<Floor>'", False)
            Flag = True
        End If

        db.Execute("UPDATE [tblVersion] SET [Build] = 4", False)
Build4:
        db.Execute("CREATE TABLE [tblEOD] ([EID] [int] NULL,[Day] [datetime] NULL,[EOD] [bit] NULL,[OpCashAmt] [money] NULL,[CashAmt] [money] NULL,[CardAmt] [money] NULL,[UPIAmt] [money] NULL)", False)
        If db.Execute("ALTER TABLE [tblTable] ADD [Parcel] [bit] NULL", False) Then
            db.Execute("UPDATE [tblTable] SET [Parcel]='False'", False)
            Flag = True
        End If
        If db.Execute("ALTER TABLE [tblSales] ADD [TakeAway] [bit] NULL", False) Then
            db.Execute("UPDATE [tblSales] SET [TakeAway]='False'", False)
            Flag = True
        End If

        db.Execute("CREATE TABLE [tblModifier]([ModifierID] [int] NULL,[Modifier] [varchar](50) NULL,[Active] [bit] NULL)", False)

        If db.Execute("ALTER TABLE [tblCompanyMaster] ADD [TSStartDate] [DateTime] NULL,[TSEndDate] [DateTime] NULL", False) Then
            ' The financial-year fields are written as yyyyMMdd HH:mm:ss with InvariantCulture, a
            ' form SQL Server reads the same way under any language setting.
            db.Execute("UPDATE [tblCompanyMaster] SET [TSStartDate]='" & FyStartDate.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "',[TSEndDate]='" & FyEndDate.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'", False)
            Flag = True
        End If

        If db.Execute("ALTER TABLE [tblEOD] ADD [OpeningDate] [DateTime] NULL,[ClosingDate] [DateTime] NULL,[UserID] [Int] NULL,[UserName] [varchar](50) NULL,[CounterId] [Int] NULL,[Counter] [varchar](50) NULL", False) Then
            db.Execute("UPDATE [tblEOD] SET [OpeningDate]='" & Now() & "',[ClosingDate]='" & Now() & "',[UserID]=1,[UserName]='admin',[CounterId]=1,[Counter]='<COUNTER>'", False)
            Flag = True
        End If
        If db.Execute("ALTER TABLE [tblOrder] ADD [TokenDate] [datetime] NULL,[TokenNo] [int] NULL", False) Then
            db.Execute("UPDATE [tblOrder] SET [TokenDate]=[OrderDate],[TokenNo]=0", False)
            Flag = True
        End If

        db.Execute("UPDATE [tblVersion] SET [Build] = 5", False)
Build5:
        If db.Execute("ALTER TABLE [tblSales] ADD [Sync] [bit] NULL", False) Then
            db.Execute("UPDATE [tblSales] SET [Sync]='False'", False)
            Flag = True
        End If

        db.Execute("CREATE TABLE [tblDeleteTransHistory]([VchID] [int] NULL,[VchType] [varchar](20) NULL,[Sync] [bit] NULL,[UserID] [int] NULL,[Date] [datetime] NULL)", False)

        'mnf multiple rate
        If db.Execute("ALTER TABLE [tblCompanyMaster] ADD [MMRP] [bit] NULL", False) Then
            ' The Boolean concatenates as "True" or "False", which SQL Server accepts for a bit
            ' column.
            db.Execute("UPDATE [tblCompanyMaster] SET [MMRP]='" & MultipleBatchRate & "'", False)
            Flag = True
        End If

        If db.Execute("ALTER TABLE [tblItemMaster] ADD [BestByDate] [varchar](50) NULL", False) Then
            db.Execute("UPDATE [tblItemMaster] SET [BestByDate]=''", False)
            Flag = True
        End If


        If db.Execute("ALTER TABLE [tblPurchaseDetails] ADD [BestByDate] [varchar](50) NULL", False) Then
            db.Execute("UPDATE [tblPurchaseDetails] SET [BestByDate]=''", False)
            Flag = True
        End If

        If db.Execute("ALTER TABLE [tblPurchaseDetails] ADD [Description] [nvarchar](200) NULL", False) Then
            db.Execute("UPDATE [tblPurchaseDetails] SET [Description]=''", False)
            Flag = True
        End If

        ' After any insert, each of these triggers sets every row whose date column is NULL to
        ' GETDATE(), not only the rows just inserted. Like the procedure, each trigger is created
        ' only on the first run.
        SPQuery = "CREATE TRIGGER KOT ON tblOrder AFTER INSERT AS " & _
                      "BEGIN " & _
                      "UPDATE [tblOrder] SET [OrderDate] = GETDATE() WHERE [OrderDate] IS NULL " & _
                      "UPDATE [tblOrder] SET [Date] = GETDATE() WHERE [Date] IS NULL " & _
                      "UPDATE [tblOrder] SET [TokenDate] = GETDATE() WHERE [TokenDate] IS NULL " & _
                      "END"

        db.Execute(SPQuery, False)

        If db.Execute("ALTER TABLE [tblOrder] ADD [Tab] [bit] NULL", False) Then
            db.Execute("UPDATE [tblOrder] SET [Tab]='False'", False)
            Flag = True
        End If

        If db.Execute("ALTER TABLE [tblPurchaseDetails] ADD [Mnf] [nvarchar](50) NULL", False) Then
            ' Copies each purchase line's Mnf from its item master row; lines with no matching
            ' ItemID keep NULL.
            db.Execute("UPDATE PD SET PD.[Mnf]=IT.[Mnf] FROM [tblPurchaseDetails] PD INNER JOIN [tblItemMaster] IT ON PD.[ItemID]=IT.[ItemID]", False)
            Flag = True
        End If

        SPQuery = "CREATE TRIGGER TAB ON [tblSales] AFTER INSERT As " & _
                      "BEGIN " & _
                      "UPDATE [tblSales] SET [InvDate] = GETDATE() WHERE [InvDate] Is NULL  " & _
                      "UPDATE [tblSales] SET [Date] = GETDATE() WHERE [Date] Is NULL " & _
                      "UPDATE [tblSales] SET [TokenDate] = GETDATE() WHERE [TokenDate] Is NULL " & _
                      "END "
        db.Execute(SPQuery, False)


        SPQuery = "CREATE TRIGGER TABKOT ON [tblStockHistory] AFTER INSERT As " & _
                     "BEGIN " & _
                     "UPDATE [tblStockHistory] SET [VchDate] = GETDATE() WHERE [VchDate] Is NULL  " & _
                     "UPDATE [tblStockHistory] SET [ExpDate] = GETDATE() WHERE [ExpDate] Is NULL " & _
                     "END "
        db.Execute(SPQuery, False)

        SPQuery = "CREATE TRIGGER KOTTAB ON [tblAccounts] AFTER INSERT As " & _
                      "BEGIN " & _
                      "UPDATE [tblAccounts] SET [TrDate] = GETDATE() WHERE [TrDate] Is NULL " & _
                      "END "

        db.Execute(SPQuery, False)

        SPQuery = "CREATE TRIGGER SDTAB ON [tblSalesDetails] AFTER INSERT As " & _
                    "BEGIN " & _
                    "UPDATE [tblSalesDetails] SET [ExpDate] = GETDATE() WHERE [ExpDate] Is NULL " & _
                    "END "

        db.Execute(SPQuery, False)

        ' The last step marks the database as build 6, so later version-checked calls skip every
        ' block.
        db.Execute("UPDATE [tblVersion] SET [Build] = 6", False)
Build6:

        ' "Updated" is shown only when Msg is set and at least one ALTER ... ADD succeeded.
        If Msg Then
            If Flag Then
                MsgBox("Updated")
            End If
        End If

    End Sub

    ''' <summary>
    ''' List item pairing a stored value with the text a list control displays.
    ''' </summary>
    Public Class ValueDescriptionPair
        Public Value As Object
        Public Description As String
        ''' <summary>
        ''' Value is an Object, so its type depends on the caller: FillItemData stores Strings and
        ''' AddItemData stores Integers.
        ''' </summary>
        Public Sub New(ByVal NewValue As Object, ByVal NewDescription As String)
            Value = NewValue
            Description = NewDescription
        End Sub
        ''' <summary>
        ''' List controls show the result of ToString, so the user sees Description while code reads
        ''' Value from the selected item.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return Description
        End Function
    End Class

    ''' <summary>
    ''' List item with an integer ID, a display Description and a separate Text.
    ''' </summary>
    Public Class ListItem3
        Public ID As Integer
        Public Text As String
        Public Description As String
        ''' <summary>
        ''' The constructor takes the description before the text, which is the reverse of the field
        ''' order.
        ''' </summary>
        Public Sub New(ByVal _ID As Integer, ByVal _Description As String, ByVal _Text As String)
            ID = _ID
            Text = _Text
            Description = _Description
        End Sub
        Public Overrides Function ToString() As String
            Return Description
        End Function
    End Class
End Module
