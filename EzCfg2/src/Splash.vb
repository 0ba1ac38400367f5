Public Class Splash
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Try
            Dim myVersion As FileVersionInfo
            myVersion = FileVersionInfo.GetVersionInfo(Application.ExecutablePath)
            ' Built from the executable's file version, so major 2, minor 1, build 30 gives
            ' "Version 2.1 Build 30"; any failure leaves the label as designed.
            lblVersion.Text = "Version " & myVersion.FileMajorPart & "." & myVersion.FileMinorPart & " Build " & myVersion.FileBuildPart
        Catch ex As Exception
        End Try
    End Sub

#End Region

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
        Me.Close()
    End Sub

    Private Sub Splash_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Click
        Me.Close()
    End Sub

    Private Sub Splash_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.lblCopyright.Text = "© Copyright 2003-2007, Contoso Avionics, Inc.  All rights reserved.  This software" & _
        " is protected by U.S. and International copyright law."
    End Sub
End Class
