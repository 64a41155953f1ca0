''' <summary>
''' Keeps loyalty cards for one chosen customer in the pos_loyalty_card_master table on the shared
''' Connect connection. Loading or clearing the form proposes a new six-digit reference from
''' Generate_Ref. Choosing a customer in the browser dialog puts the customer id in txt_customer.Tag
''' and fills the grid with that customer's cards, and double-clicking a row copies it back into the
''' inputs. Saving first asks Check_Doublicate_Ref whether another customer holds the reference,
''' then one SQL batch inserts or updates the card and the grid is reloaded.
''' </summary>
Public Class frm_loyalty_card_generator
    ''' <summary>
    ''' Proposes a reference by taking the row count plus a step i and padding it to six digits,
    ''' then stepping i up until that reference is not yet stored. Example: with 41 cards and i = 1
    ''' the candidate is "000042"; if that is taken, i = 2 gives "000043". After an error, or if the
    ''' lookup returns no row, the function ends without a Return and gives Nothing.
    ''' </summary>
    Function Generate_Ref() As String
        Dim cmd As SqlClient.SqlCommand
        Dim dr As SqlClient.SqlDataReader
        Try
            Dim i As Integer = 1
            Dim cnt As Integer
            Do While True


                ' The step i is added inside SQL, so each pass asks for the count and the
                ' candidate number in one query; count(card_ref) skips rows whose card_ref is
                ' null.
                cmd = New SqlClient.SqlCommand("select count(card_ref) + " + i.ToString + " from pos_loyalty_card_master", Connect)
                cmd.CommandType = CommandType.Text
                dr = cmd.ExecuteReader()
                If dr.HasRows Then
                    dr.Read()
                    cnt = dr(0)
                End If
                dr.Close()
                ' The "000000" pattern pads to at least six digits; a count above 999999 keeps all
                ' its digits, so the reference grows longer.
                Dim ref As String = Format(cnt, "000000")

                cmd = New SqlClient.SqlCommand("select count(card_ref) from pos_loyalty_card_master where card_ref='" + ref + "'", Connect)
                dr = cmd.ExecuteReader()
                If dr.HasRows Then
                    dr.Read()
                    ' A zero count means no stored card uses the candidate, so it is returned at
                    ' once; otherwise the loop tries the next number.
                    If dr(0) = 0 Then
                        dr.Close()
                        cmd.Dispose()
                        Return ref
                    End If
                Else
                    Exit Do
                End If
                dr.Close()
                i = i + 1
            Loop
        Catch ex As Exception
            cmd.Dispose()
            If dr IsNot Nothing Then dr.Dispose()
            MsgBox(ex.Message)
        End Try
    End Function
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        txt_ref.Text = Generate_Ref()
    End Sub
    ''' <summary>
    ''' Resets the inputs for a new card. A Tag of 0 marks "no customer", which the save handler
    ''' rejects through its Tag &gt; 0 test.
    ''' </summary>
    Sub clear()
        txt_ref.Text = Generate_Ref()
        txt_customer.Tag = 0
        txt_customer.Text = ""
        txt_amt.Text = 0
        chk_active.Checked = True
        txt_discount_perc.Text = 0
        ComboBox1.SelectedIndex = 0
    End Sub
    Private Sub btn_clear_record_Click(sender As System.Object, e As System.EventArgs) Handles btn_clear_record.Click
        clear()
    End Sub
    Sub Load_customer_cards()
        Dim cmd As New SqlClient.SqlCommand
        Dim adp As New SqlClient.SqlDataAdapter
        Try


            ' The correlated subquery adds customer_name_en to each card row, which the
            ' double-click handler reads back from the grid.
            cmd = New SqlClient.SqlCommand("select *,(select customer_name_en from sl_customer_master where sl_customer_master.customer_id=pos_loyalty_card_master.customer_id) as customer_name_en from pos_loyalty_card_master  where customer_id=@customer_id", Connect)
            cmd.Parameters.AddWithValue("@customer_id", txt_customer.Tag)
            Dim dt_card As New DataSet
            adp = New SqlClient.SqlDataAdapter(cmd)
            adp.Fill(dt_card, "cards")
            DataGridView1.DataSource = dt_card
            DataGridView1.DataMember = "cards"
            ' createdate stays in the bound data but is hidden from the user.
            DataGridView1.Columns("createdate").Visible = False
            adp.Dispose()
            cmd.Dispose()
        Catch ex As Exception
            cmd.Dispose()
            adp.Dispose()
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Dim browser_frm As New frm_select_credit_customer
        If browser_frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            txt_customer.Text = IsNull(browser_frm.DataGridView1.CurrentRow.Cells("customer_name_en").Value, "")
            txt_customer.Tag = IsNull(browser_frm.DataGridView1.CurrentRow.Cells("customer_id").Value, "")
            ' Runs only after the dialog returns OK, so the grid always follows the customer just
            ' placed in Tag.
            Load_customer_cards()
        End If
    End Sub
    ''' <summary>
    ''' Loading a stored card into the inputs lets a later save hit the update branch, because the
    ''' same customer and reference then already exist.
    ''' </summary>
    Private Sub DataGridView1_DoubleClick(sender As Object, e As System.EventArgs) Handles DataGridView1.DoubleClick
        If DataGridView1.SelectedRows.Count > 0 Then
            txt_customer.Text = IsNull(DataGridView1.SelectedRows(0).Cells("customer_name_en").Value, "")
            txt_customer.Tag = DataGridView1.SelectedRows(0).Cells("customer_id").Value
            txt_amt.Text = DataGridView1.SelectedRows(0).Cells("card_amt").Value
            txt_ref.Text = DataGridView1.SelectedRows(0).Cells("card_ref").Value
            dt_valid.Value = DataGridView1.SelectedRows(0).Cells("valid_date").Value
            dt_expire.Value = DataGridView1.SelectedRows(0).Cells("expire_date").Value
            chk_active.Checked = IsNull(DataGridView1.SelectedRows(0).Cells("active").Value, 1)
            txt_discount_perc.Text = IsNull(DataGridView1.SelectedRows(0).Cells("disc_perc").Value, 0)
            ' Gender is kept as the combo box index, matching the value the save handler writes
            ' from SelectedIndex.
            ComboBox1.SelectedIndex = IsNull(DataGridView1.SelectedRows(0).Cells("gender").Value, 0)
        End If
    End Sub
    ''' <summary>
    ''' True when a different customer already holds this ref, or when the check fails. The selected customer's own ref
    ''' passes, so editing an existing card still works.
    ''' </summary>
    Function Check_Doublicate_Ref() As Boolean
        Dim cmd As New SqlClient.SqlCommand
        Try


            ' The customer_id <> filter leaves out the selected customer's own rows, so any row
            ' found belongs to someone else.
            cmd = New SqlClient.SqlCommand("select * from pos_loyalty_card_master where customer_id <> @customer_id and card_ref=@card_ref", Connect)
            cmd.Parameters.AddWithValue("@customer_id", txt_customer.Tag)
            cmd.Parameters.AddWithValue("@card_ref", txt_ref.Text)
            Dim dr As SqlClient.SqlDataReader
            dr = cmd.ExecuteReader
            Dim flag As Boolean
            If dr.HasRows Then
                flag = True
            Else
                flag = False
            End If
            cmd.Dispose()
            dr.Close()
            dr.Dispose()
            Return flag
        Catch ex As Exception
            cmd.Dispose()
            MsgBox(ex.Message)
            ' On failure the caller also shows the "already used" message after the error box.
            Return True
        End Try
    End Function
    Private Sub btn_update_record_Click(sender As System.Object, e As System.EventArgs) Handles btn_update_record.Click
        Dim cmd As New SqlClient.SqlCommand
        Dim strsql As String
        Try


            ' Tag is 0 after clear and holds the customer id only after a pick in the browser or
            ' the grid.
            If txt_customer.Tag > 0 Then
                If Check_Doublicate_Ref() = False Then
                    ' The amount must be numeric and above zero; otherwise the save is skipped
                    ' without a message.
                    If IsNumeric(txt_amt.Text) AndAlso CDec(txt_amt.Text) > 0 Then


                        ' The batch counts rows with this reference and customer: zero inserts a
                        ' new card, more than zero updates that card, all in one round trip.
                        strsql &= "declare @counter int ; set @counter = (select count(card_ref) from pos_loyalty_card_master where card_ref=@card_ref and customer_id=@customer_id);"
                        strsql &= "if @counter = 0 begin " &
                                     " insert into pos_loyalty_card_master (customer_id, card_ref, card_amt, valid_date, expire_date, active,disc_perc,gender) values (@customer_id, @card_ref, @card_amt, @valid_date, @expire_date, @active,@disc_perc,@gender) " &
                                    " end;"
                        strsql &= "if @counter > 0 begin update pos_loyalty_card_master set  " &
                        " card_amt=@card_amt, valid_date=@valid_date, expire_date=@expire_date, active=@active,disc_perc=@disc_perc,gender=@gender " &
                        " where customer_id =@customer_id  and card_ref=@card_ref " &
                        " end ;"
                        cmd = New SqlClient.SqlCommand(strsql, Connect)
                        cmd.Parameters.Add("@customer_id", txt_customer.Tag)
                        cmd.Parameters.Add("@card_ref", txt_ref.Text)
                        cmd.Parameters.Add("@card_amt", txt_amt.Text)
                        cmd.Parameters.Add("@valid_date", dt_valid.Value)
                        cmd.Parameters.Add("@expire_date", dt_expire.Value)
                        cmd.Parameters.Add("@active", chk_active.Checked)
                        cmd.Parameters.Add("@disc_perc", txt_discount_perc.Text)
                        cmd.Parameters.Add("@gender", ComboBox1.SelectedIndex)
                        cmd.ExecuteNonQuery()
                        ' Reloads the grid so the inserted or changed card is shown at once.
                        Load_customer_cards()
                    End If
                Else
                    MsgBox("Sorry,This card already used with another customer,you can not use again!")
                End If
            Else
                MsgBox("Please,Select customer !")
                txt_customer.Focus()
            End If


        Catch ex As Exception
            cmd.Dispose()
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub frm_loyalty_card_generator_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Clearing on load gives the form a fresh reference and default inputs before the first
        ' use.
        clear()
    End Sub
End Class
