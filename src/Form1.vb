Imports System.IO
Imports System.ComponentModel
Imports System.Runtime.InteropServices

Public Class Form1

    Private PathZ As String = ""
    Private PathZini As String = ""
    Private dt As New DataTable("Operadores")
    Private WithEvents t As New Timer
    Private z As Boolean
    Private WithEvents pZ As Process
    Private i As Integer = 0
    Private stat As String = ""

    Private Enum MonitorState As Integer
        MONITOR_ON = -1
        MONITOR_OFF = 2
        MONITOR_STANBY = 1
    End Enum


    Private Declare Auto Function EnableTheming Lib "UxTheme.dll" (ByVal b As Boolean) As Long
    Private Const SPIF_SENDWININICHANGE = &H2
    Private Const SPI_GETSCREENSAVEACTIVE = 16&
    Private Const SPI_GETSCREENSAVERRUNNING = 114&
    Private Const SPI_SETSCREENSAVEACTIVE = 17
    Private Const WM_HANDLE = &HFFF&
    Private Const WM_SYSCOMMAND = &H112&
    Private Const SC_MONITORPOWER = &HF170&
    Private Declare Function SystemParametersInfo Lib "user32" Alias "SystemParametersInfoA" (ByVal uAction As Integer, ByVal uParam As Integer, ByVal lpvParam As String, ByVal fuWinIni As Integer) As UInteger

    <DllImport("user32.DLL", EntryPoint:="SendMessage")> _
    Private Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal wMsg As Int32, ByVal wParam As Int32, ByVal lParam As Int32) As Int32
    End Function

    <DllImport("user32.DLL", EntryPoint:="FindWindow")> _
    Private Shared Function FindWindow(ByVal lpClassName As String, ByVal lpWindowName As String) As IntPtr
    End Function


    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        t.Interval = 5000
        CreaOperadors()

        Dim Oper As String = ""
        ' Only a first argument starting with "-a" is used; the text between the first and second
        ' colon must equal a Desc value exactly, as in "-a:Pedro".
        If Command() <> "" Then
            If Command.StartsWith("-a") Then
                Oper = Command.Split(":")(1)
            End If
        End If

        If Oper <> "" Then
            For Each dgvr As DataGridViewRow In DataGridView1.Rows
                If dgvr.Cells("Desc").Value = Oper Then
                    DataGridView1.CurrentCell = dgvr.Cells("Desc")
                    chkRCnn.Checked = True
                    Conectar()
                    ' This runs for every row whose Desc matches. File.Delete does not throw when
                    ' the shortcut is absent.
                    System.IO.File.Delete(Environment.GetFolderPath(Environment.SpecialFolder.Startup) & "\conexion.lnk")
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Fills the grid in the column order Codi, Desc, Ext, Port. Rows from the service are split on
    ''' CR, and each row's fields are split on tab.
    ''' </summary>
    Private Sub CreaOperadors()
        dt.Columns.Add("Codi")
        dt.Columns.Add("Desc")
        dt.Columns.Add("Ext")
        dt.Columns.Add("Port")

        Dim serveis As String = ""
        Using master As New ControlgFruit.srvControlgFruit
            master.Url = "http://desarrollo.pelmenex.example:10080/SrvControlgFruit.svc"

            master.Timeout = 25000

            Try
                serveis = master.GetSoporteOperadores()

                For Each line As String In serveis.Split(vbCr)
                    dt.Rows.Add(line.Split(vbTab))
                Next
            Catch ex As Exception
                serveis = ""
                dt.Rows.Add("1", "Marta", "(Ext. 7)", "5572")
                dt.Rows.Add("2", "Pedro", "(Ext. 5)", "5552")
                dt.Rows.Add("3", "Lucia", "(Ext. 4)", "5542")
                dt.Rows.Add("4", "Tomas", "(Ext. 6)", "5562")
                dt.Rows.Add("5", "Soporte", "(Ext. 9)", "5592")
                dt.Rows.Add("6", "Administracion", "(Ext. 0)", "5502")

            End Try

        End Using


        ' An exception leaves serveis empty, so this clears the rows added in the Catch and adds
        ' them again. The list ends with a single copy either way, and an empty reply also gets
        ' the fixed list.
        If serveis = "" Then
            dt.Rows.Clear()
            dt.Rows.Add("1", "Marta", "(Ext. 7)", "5572")
            dt.Rows.Add("2", "Pedro", "(Ext. 5)", "5552")
            dt.Rows.Add("3", "Lucia", "(Ext. 4)", "5542")
            dt.Rows.Add("4", "Tomas", "(Ext. 6)", "5562")
            dt.Rows.Add("5", "Soporte", "(Ext. 9)", "5592")
            dt.Rows.Add("6", "Administracion", "(Ext. 0)", "5502")
        End If
        DataGridView1.DataSource = dt
        ' Port stays in the data source because Conectar reads it from the current row.
        DataGridView1.Columns("Port").Visible = False


    End Sub

    Private Sub Form1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Desconectar()
    End Sub
    ''' <summary>
    ''' Tries the temp folder first and falls back to the application folder on any exception. A
    ''' file that already exists is reused, not replaced.
    ''' </summary>
    Private Function CreaExe(ByVal Operador As String, ByVal Port As String) As Boolean
        Try
            PathZ = Path.GetTempPath() & "ZSoporteCliente.exe"
            PathZini = Path.GetTempPath() & "ZSoporteCliente.ini"

            If Not System.IO.File.Exists(PathZ) Then
                Using inputStream As Stream = System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream("ConectorZ.ZSoporteCliente.exe")
                    Dim data As Byte() = New Byte(CInt(inputStream.Length) - 1) {}
                    inputStream.Read(data, 0, data.Length)
                    System.IO.File.WriteAllBytes(PathZ, data)
                End Using
            End If

            If Not System.IO.File.Exists(PathZini) Then
                Using inputStream As Stream = System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream("ConectorZ.ZSoporteCliente.ini")
                    Dim data As Byte() = New Byte(CInt(inputStream.Length) - 1) {}
                    inputStream.Read(data, 0, data.Length)
                    System.IO.File.WriteAllBytes(PathZini, data)
                End Using
            End If

            Return True

        Catch ex As Exception
            Try
                PathZ = Application.StartupPath & "\ZSoporteCliente.exe"
                PathZini = Application.StartupPath & "\ZSoporteCliente.ini"

                If Not System.IO.File.Exists(PathZ) Then
                    Using inputStream As Stream = System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream("ConectorZ.ZSoporteCliente.exe")
                        Dim data As Byte() = New Byte(CInt(inputStream.Length) - 1) {}
                        inputStream.Read(data, 0, data.Length)
                        System.IO.File.WriteAllBytes(PathZ, data)
                    End Using
                End If

                If Not System.IO.File.Exists(PathZini) Then
                    Using inputStream As Stream = System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream("ConectorZ.ZSoporteCliente.ini")
                        Dim data As Byte() = New Byte(CInt(inputStream.Length) - 1) {}
                        inputStream.Read(data, 0, data.Length)
                        System.IO.File.WriteAllBytes(PathZini, data)
                    End Using
                End If

                Return True


            Catch ex2 As Exception
                MsgBox("Error creando conexion: " & ex2.Message)
                Return False
            End Try

        Finally
            Dim Ini As New Ini.clsIni
            ' Finally runs on every exit, including after either Return. The server and port are
            ' therefore written into the settings file each time, which is what retargets a reused
            ' file to the chosen operator's port.
            Ini.IniWrite(PathZini, "Connection", "IP", "desarrollo.pelmenex.example")
            Ini.IniWrite(PathZini, "Connection", "Port", Port)
        End Try

    End Function

    Private Sub Conectar()

        ' With no row selected, nothing is extracted or started.
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub

        If Not CreaExe(DataGridView1.CurrentRow.Cells("Desc").Value, DataGridView1.CurrentRow.Cells("Port").Value) Then Exit Sub


        ' Each connection replaces pZ, so only the latest process stays referenced. Desconectar
        ' also kills by name to catch earlier ones.
        pZ = New Process()
        pZ.StartInfo.WorkingDirectory = Path.GetDirectoryName(PathZ)
        pZ.StartInfo.FileName = PathZ
        pZ.Start()
        t.Enabled = True

        Button1.Enabled = False
        Button2.Enabled = True

        Me.WindowState = FormWindowState.Minimized

    End Sub

    Private Sub Desconectar()

        t.Enabled = False
        Try
            ' pZ is Nothing before the first connection. The resulting exception is swallowed so
            ' the rest of the cleanup still runs.
            pZ.Kill()
        Catch ex As Exception

        End Try

        Try
            System.IO.File.Delete(PathZ)
        Catch ex As Exception

        End Try

        ' This kills every process with this name, including ones not started through pZ.
        Dim p() As Process = Process.GetProcessesByName("ZSoporteCliente")
        If p.Length > 0 Then

            For Each pp As Process In p
                Try
                    pp.Kill()
                Catch ex As Exception
                End Try
            Next
        End If

        Button1.Enabled = True
        Button2.Enabled = False
    End Sub

    ''' <summary>
    ''' Fires every 5000 ms. If winvnc is running, nothing else happens on that tick.
    ''' </summary>
    Private Sub t_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles t.Tick
        SetMonitorState(MonitorState.MONITOR_ON)

        If Process.GetProcessesByName("winvnc").Length > 0 Then
            Exit Sub
        End If

        ' Each reconnection uses up one from NumericUpDown1. With the default 10, ten
        ' reconnections can happen before the following tick disconnects.
        If chkRCnn.Checked And NumericUpDown1.Value > 0 Then
            NumericUpDown1.Value -= 1

            Conectar()

        Else
            Desconectar()
        End If


    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Conectar()
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub DataGridView1_CellContentDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentDoubleClick
        Conectar()
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Desconectar()
        End
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        chkRCnn.Checked = True
        Dim f As New Form2(DataGridView1.CurrentRow.Cells("Desc").Value)
        f.ShowDialog()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Beep()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Process.Start("Notepad.exe")
    End Sub

    Private Function GetStateScreenSaver() As Boolean
        Dim Flag As Boolean
        SystemParametersInfo(SPI_GETSCREENSAVERRUNNING, 0, Flag, 0)
        Return Flag
    End Function
    Private Function SetStateScreenSaver(ByVal Estat As Boolean) As Boolean
        Return SystemParametersInfo(SPI_SETSCREENSAVEACTIVE, Estat, 0&, SPIF_SENDWININICHANGE)
    End Function

    Private Function GetMonitorState() As Integer
        Dim v As Integer
        SendMessage(WM_HANDLE, WM_SYSCOMMAND, SC_MONITORPOWER, v)
        Return v
    End Function

    ''' <summary>
    ''' state is passed as lParam for SC_MONITORPOWER. In Win32, -1 turns the monitor on, 1 puts it
    ''' in low power, and 2 turns it off.
    ''' </summary>
    Private Function SetMonitorState(ByVal state As MonitorState)
        Return SendMessage(FindWindow(Nothing, Nothing), WM_SYSCOMMAND, SC_MONITORPOWER, state)
    End Function

End Class
