' A base form that shares a SQL connection, reopened on demand, and translates control captions
' when the form loads. On Load, Set_Translation flattens the control tree through
' ControlsCollection and hands each supported control to set_trans, which reads captions from the
' dst_translation tables. FormClosed closes and disposes the connection. Get_Pages_List separately
' indexes a MenuStrip's items by name, including nested drop-down items.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.Data.SqlClient

Partial Public Class myform
    Inherits System.Windows.Forms.Form
    Dim cn As New SqlConnection
    ''' <summary>
    ''' Each read clears every SqlClient pool and returns Nothing in the designer. It replaces cn
    ''' with conn.Get_Connection() whenever cn is not Open.
    ''' </summary>
    Public Property Connect() As SqlConnection
        Get
            SqlConnection.ClearAllPools()
            If Me.DesignMode Then
                Return Nothing
            End If
            If cn.State <> ConnectionState.Open Then
                cn = conn.Get_Connection()
            End If
            Return cn
        End Get
        Set(ByVal value As SqlConnection)
            cn = value
        End Set

    End Property
    Private Sub myform_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' In the designer, Connect returns Nothing, so the State check below cannot run.
        If Me.DesignMode Then
            Exit Sub
        End If
        If Connect.State = ConnectionState.Open Then
            Connect.Close()

        End If

        cn.Dispose()
        Connect.Dispose()
    End Sub
    ''' <summary>
    ''' Runs update_sys_controls with the four values as parameters. Any exception is shown in a
    ''' message box rather than propagated.
    ''' </summary>
    Public Sub check_control_information(ByVal formname As String, ByVal control_name As String, ByVal control_type As String, ByVal control_caption As String)
        Try

            Dim var As String = "update_sys_controls"
            Dim cmd_update As New SqlCommand(var, Connect)
            cmd_update.CommandType = CommandType.StoredProcedure
            cmd_update.Parameters.Add("@form_name", formname)
            cmd_update.Parameters.Add("@control_name", control_name)
            cmd_update.Parameters.Add("@control_type", control_type)
            cmd_update.Parameters.Add("@control_caption", control_caption)
            cmd_update.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    Public Sub set_trans(ByVal c As Object, ByVal form_name As String)
        If form_name = "frmmessage" Then Exit Sub
        ' For control btn_ok on form frm_x with language 2, the filter is control_name='btn_ok'
        ' and form_name='frm_x' and language_master_id=2.
        Dim rw() As Data.DataRow = dst_translation.Tables(0).Select("control_name='" & c.Name & "' and form_name='" & form_name & "' and language_master_id=" & default_language_master_id)
        If rw.Length > 0 Then
            ' Only the first match is used, and the current text is passed to IsNull as the
            ' alternative.
            c.Text = IsNull(rw(0)("control_caption_language"), c.Text)
        Else
            ' The fallback uses the master caption in Tables(1), matched on control and form only.
            ' If neither table matches, the text is left unchanged.
            Dim rw_master() As Data.DataRow = dst_translation.Tables(1).Select("control_name='" & c.Name & "' and form_name='" & form_name & "'")
            If rw_master.Length > 0 Then
                c.Text = rw_master(0)("control_caption")
            End If

        End If
    End Sub
    Public Sub Set_Translation(ByVal frm As Form, ByVal check_added As Boolean)
        Dim clw As New ControlsCollection(frm)
        Dim c As Control
        For Each c In clw.Controls
            Application.DoEvents()
            If Not IsNothing(dst_translation) Then
                Select Case c.[GetType]().Name
                    Case "Button", "Form", "GroupBox", "Label", "LinkLabel", "RadioButton", "CheckBox", "TabControl", "TabPage"
                        ' Name is this form's own Name, not frm.Name.
                        set_trans(c, Name)
                    ' Only the ToolStripButton items of a ToolStrip are translated. MenuStrip and
                    ' other control types are skipped.
                    Case "ToolStrip"
                        For Each c2 As Object In CType(c, ToolStrip).Items
                            Application.DoEvents()
                            If TypeOf c2 Is System.Windows.Forms.ToolStripButton Then
                                set_trans(c2, Name)
                            End If
                        Next
                    Case "MenuStrip"
                    Case Else
                End Select
            End If
        Next
    End Sub
    Private Sub myform_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If DesignMode Then Exit Sub
        Set_Translation(sender, True)
    End Sub

    Private Sub myform_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        Me.Refresh()
    End Sub
    Private WithEvents gridview As DataGridView
    Private Sub gridview_DataMemberChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridview.DataMemberChanged

    End Sub
End Class


Public Class ControlsCollection
    Private Shared m_controls As Collection
    Private m_ControlsCollection As ControlsCollection

    Private ReadOnly Property MyControls() As Collection
        Get
            Return m_ControlsCollection.Controls
        End Get
    End Property
    ''' <summary>
    ''' Walks depth first and adds each control before its children, so a GroupBox holding Label1
    ''' and Label2 yields GroupBox, Label1, Label2.
    ''' </summary>
    Private Class ControlWalker
        Dim mContainer As Object
        Public Sub New(ByVal Container As Object)
            If Container.haschildren Then
                For Each cnt As Control In Container.controls
                    m_controls.Add(cnt)
                    If cnt.HasChildren Then
                        Dim cc As New ControlWalker(cnt)
                    End If
                Next
            End If
        End Sub
    End Class
    Public Sub New(ByVal myForm As Form)
        ' m_controls is Shared, so each new ControlsCollection resets the list for every instance.
        m_controls = New Collection
        Dim clwalk As New ControlWalker(myForm)
    End Sub
    Public ReadOnly Property Controls() As Collection
        Get
            Return m_controls
        End Get
    End Property
End Class


Friend Class Get_Pages_List
    Dim mn As MenuStrip
    Public Sub New(ByVal Ms As MenuStrip)
        mn = Ms
    End Sub
    ''' <summary>
    ''' Keys are item Names, starting with the MenuStrip itself. Hashtable.Add throws
    ''' ArgumentException when two items share a Name.
    ''' </summary>
    Public Function Get_List() As Hashtable
        Dim hsh As New Hashtable()
        hsh.Add(mn.Name, mn)
        For Each it As Object In mn.Items
            Application.DoEvents()
            hsh.Add(it.Name, it)
            If it.DropDownItems.Count > 0 Then add_child(hsh, it)
        Next
        Return hsh
    End Function
    ''' <summary>
    ''' Recurses through DropDownItems so that items at every nesting level are added.
    ''' </summary>
    Public Sub add_child(ByVal hsh As Hashtable, ByVal rr As ToolStripMenuItem)
        For Each it As ToolStripMenuItem In rr.DropDownItems
            Application.DoEvents()
            hsh.Add(it.Name, it)
            If it.DropDownItems.Count > 0 Then add_child(hsh, it)
        Next
    End Sub
End Class
