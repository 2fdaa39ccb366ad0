Option Strict On
Option Explicit On
Imports System.Diagnostics

Partial Public Class AboutForm
    Inherits System.Windows.Forms.Form

#Region " Конструктор "

    ''' <summary>
    ''' Конструктор
    ''' </summary>
    Public Sub New(ByVal ProductName As String)

        InitializeComponent()
        LabelProgramDescription.Text &= String.Format("ENHANCE MY VISTA", ProductName)


        LabelCopyright.Text = String.Format(Localizator.SG.Get(1024, "ENHANCE MY VISTA", New Object() {}), Environment.NewLine)

    End Sub

#End Region

#Region " Обработчики событий "

    ''' <summary>
    ''' Обработчик события <see cref="E:Form.Paint"/> окна.
    ''' </summary>
    ''' <param name="sender">Источник события.</param>
    ''' <param name="e">Аргументы события.</param>
    Private Sub AboutForm_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim g As System.Drawing.Graphics = e.Graphics

        g.DrawImage(ImageLoader.a(""), 0, 10)

    End Sub

    ''' <summary>
    ''' Вызывается при нажатии экранной кнопки, отображающей ссылку на домашнюю страницу.
    ''' </summary>
    ''' <param name="sender">Источник события.</param>
    ''' <param name="e">Аргументы события.</param>
    Private Sub m_ctlHomePage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_ctlHomePage.Click

        ExecuteHyperlink("")

    End Sub

    ''' <summary>
    ''' Выполняет запуск внешнего приложения для указанной ссылки, если этого не произошло, отображается сообщение об ошибке.
    ''' </summary>
    ''' <param name="strFile"></param>
    Private Shared Sub ExecuteHyperlink(ByVal strFile As String)

        Try

            System.Diagnostics.Process.Start(strFile, Nothing)


        Catch
            Try
                ' If the needed COM object does not exist in the HKCR of the OS, this code will throw an exception
                ' and then try it once more using a different approach. If that fails too, a customized
                ' to-the-point error message is shown.

                Dim oProc As Process = New Process
                oProc.StartInfo.FileName = "iexplore.exe"
                oProc.StartInfo.Arguments = strFile
                oProc.Start()

            Catch
                MessageDisplayer.a(String.Format(Localizator.SG.Get(1025, "iexplore.exe", New Object() {}), strFile))

            End Try


        End Try

    End Sub


    Private Sub AboutForm_button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        ExecuteHyperlink("http://www.product.example")
    End Sub

#End Region

End Class
