' Dialog form whose six checkboxes are copied into the public Incl flags, with ExitOkay recording
' which button closed it. The flags are copied only on Exit_Renamed, so after Command1 they keep
' their earlier values.
Option Explicit On
Friend Class FilterAddr2
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Each Incl field mirrors one checkbox as of the last Exit_Renamed click and starts False.
    ''' </summary>
    Public InclFstName As Boolean
    Public InclLstName As Boolean
    Public InclEmail As Boolean
    Public InclList1 As Boolean
    Public InclList2 As Boolean
    Public InclList3 As Boolean

    Private Sub Command1_Click(sender As Object, e As EventArgs) Handles Command1.Click
        ExitOkay = False

        Me.Close()


	End Sub
	
	Private Sub FilterAddr2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
		
		
	End Sub

    Private Sub Exit_Renamed_Click(sender As Object, e As EventArgs) Handles Exit_Renamed.Click

        If ChkFstName.Checked Then
            InclFstName = True
        Else
            InclFstName = False
        End If

        If ChkLstName.Checked Then
            InclLstName = True
        Else
            InclLstName = False
        End If

        If ChkEmail.Checked Then
            InclEmail = True
        Else
            InclEmail = False
        End If

        If ChkList1.Checked Then
            InclList1 = True
        Else
            InclList1 = False
        End If

        If ChkList2.Checked Then
            InclList2 = True
        Else
            InclList2 = False
        End If

        If ChkList3.Checked Then
            InclList3 = True
        Else
            InclList3 = False
        End If

        ' ExitOkay becomes True only after all six flags are copied, so True means they match the
        ' boxes.
        ExitOkay = True
        Me.Close()

    End Sub


End Class
