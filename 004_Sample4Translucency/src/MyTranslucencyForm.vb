Imports FlashPlayerControlLibrary
Imports System.Windows.Forms
Imports System.Runtime.InteropServices

''' <summary>
''' Translucent window that plays the embedded movie.
''' </summary>
Public Class MyTranslucencyForm
    Inherits FlashPlayerForm

    ''' <summary>
    ''' Passed as nShowCmd so the opened page gets a normal, visible window.
    ''' </summary>
    Private Const SW_SHOW = 5
    Private Declare Function ShellExecuteA _
        Lib "shell32.dll" ( _
        ByVal hwnd As Integer, _
        <MarshalAs(UnmanagedType.LPStr)> ByVal lpOperation As String, _
        <MarshalAs(UnmanagedType.LPStr)> ByVal lpFile As String, _
        <MarshalAs(UnmanagedType.LPStr)> ByVal lpParameters As String, _
        <MarshalAs(UnmanagedType.LPStr)> ByVal lpDirectory As String, _
        ByVal nShowCmd As Integer) As Integer

    Private Const WM_NCHITTEST = &H84
    Private Const HTCAPTION = &H2
    Private Const WM_NCRBUTTONUP = &HA5

    ''' <summary>
    ''' Handle user's mouse events
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' Returning HTCAPTION for every hit test makes Windows treat the whole form as a title
        ' bar, so a left drag anywhere moves it. Right clicks then arrive as non-client
        ' messages, which is why WM_NCRBUTTONUP shows the menu here.
        Select Case m.Msg
            Case WM_NCHITTEST
                ' make possible dragging the form by any flash object 
                m.Result = New IntPtr(HTCAPTION)

            ' MousePosition is in screen coordinates, while Show expects a point relative to
            ' the form.
            Case WM_NCRBUTTONUP
                ' mouse right button click. Show the context menu
                Me.ContextMenu.Show(Me, Me.PointToClient(MousePosition))

            Case Else
                ' Every other message needs default handling, or painting and input would
                ' stop.
                MyBase.WndProc(m)
        End Select
    End Sub

    ''' <summary>
    ''' Form Load
    ''' </summary>
    Private Sub MyTranslucencyForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.Text = "Sample 4 - Translucency"
        ' Create the context menu
        Dim Menu As New ContextMenu
        Dim MenuItem1 As New MenuItem
        Dim MenuItem2 As New MenuItem
        Dim MenuItem3 As New MenuItem
        Dim MenuItem4 As New MenuItem

        ' 1st command of the context menu 
        MenuItem1.Text = "Minimize"
        ' Items appear in the order they are added, and the "-" entry becomes a separator.
        Menu.MenuItems.Add(MenuItem1)
        AddHandler MenuItem1.Click, AddressOf OnMenuMinimize

        ' 2nd command of the context menu 
        MenuItem2.Text = "Close"
        Menu.MenuItems.Add(MenuItem2)
        AddHandler MenuItem2.Click, AddressOf OnMenuClose

        ' make a separator
        Menu.MenuItems.Add("-")

        ' 3rd command of the context menu 
        MenuItem3.Text = "More about FlashPlayerControl .NET"
        Menu.MenuItems.Add(MenuItem3)
        AddHandler MenuItem3.Click, AddressOf OnMenuAbout

        ' 4th command of the context menu 
        MenuItem4.Text = "Order FlashPlayerControl .NET"
        Menu.MenuItems.Add(MenuItem4)
        AddHandler MenuItem4.Click, AddressOf OnMenuOrder

        ' Attach the context menu to the window
        Me.ContextMenu = Menu

    End Sub

    ''' <summary>
    ''' Context menu event handler
    ''' </summary>
    Private Sub OnMenuMinimize(ByVal sender As Object, ByVal e As EventArgs)
        Me.WindowState = FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' Context menu event handler
    ''' </summary>
    Private Sub OnMenuClose(ByVal sender As Object, ByVal e As EventArgs)
        ' Closing ends ShowDialog in main, which then returns and ends the program.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Context menu event handler
    ''' </summary>
    Private Sub OnMenuAbout(ByVal sender As Object, ByVal e As EventArgs)
        ' A Nothing verb runs the default action for the URL, normally opening it in the
        ' browser. hwnd 0 gives it no owner window.
        ShellExecuteA(0, Nothing, "http://www.product-vendor.example/dotnet/", Nothing, Nothing, SW_SHOW)

    End Sub

    ''' <summary>
    ''' Context menu event handler
    ''' </summary>
    Private Sub OnMenuOrder(ByVal sender As Object, ByVal e As EventArgs)
        ShellExecuteA(0, Nothing, "http://www.product-vendor.example/dotnet/order.html", Nothing, Nothing, SW_SHOW)
    End Sub


End Class
