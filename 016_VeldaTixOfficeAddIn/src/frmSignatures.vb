' Lets the user pick one of the unsigned eSign objects embedded in the active Word document.
' Loading lists the alternative text of each unsigned eSign inline shape. Changing the selection
' finds the shape with that text, selects it and activates it in place. Sign or Cancel records the
' outcome in Cancelled and SignName, which are read once the form closes.
Imports Word = Microsoft.Office.Interop.Word
Public Class frmSignatures
    ''' <summary>
    ''' Loop variable shared by the load and selection-change loops.
    ''' </summary>
    Dim ish As Word.InlineShape

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Cancelled = True
        SignName = Nothing
        Me.Close()
    End Sub

    Private Sub frmSignatures_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any COM error jumps to the end, keeping whatever names were listed so far.
        On Error GoTo L0

        Dim esignObj As Object

        For Each ish In CType(MSWordObject, Word.Application).ActiveDocument.InlineShapes
            If ish.Type = Word.WdInlineShapeType.wdInlineShapeEmbeddedOLEObject Then
                If ish.OLEFormat.ProgID = "eSign.eSignObj.1" Then
                    esignObj = ish.OLEFormat.Object
                    ' Late-bound call, so only objects reporting zero are listed.
                    If esignObj.IsSigned = 0 Then
                        lstSignatures.Items.Add(ish.AlternativeText)
                    End If
                    esignObj = Nothing
                End If
            End If
        Next

        If lstSignatures.Items.Count > 0 Then
            ' Setting the index raises SelectedIndexChanged, so the first signature is activated
            ' at load.
            lstSignatures.SelectedIndex = 0
        End If
L0:
    End Sub

    Private Sub cmdSign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSign.Click
        On Error GoTo L0

        ' With nothing selected the click is ignored and the form stays open.
        If lstSignatures.SelectedIndex >= 0 Then
            Cancelled = False
            SignName = lstSignatures.Text
            Me.Close()
        End If
L0:
    End Sub

    Private Sub lstSignatures_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstSignatures.SelectedIndexChanged
        On Error GoTo L0

        For Each ish In CType(MSWordObject, Word.Application).ActiveDocument.InlineShapes
            If ish.Type = Word.WdInlineShapeType.wdInlineShapeEmbeddedOLEObject Then
                If ish.OLEFormat.ProgID = "eSign.eSignObj.1" Then
                    ' Shapes are matched by text, so with duplicate names the first match in
                    ' document order is activated.
                    If ish.AlternativeText = lstSignatures.Text Then
                        ish.Select()
                        ish.OLEFormat.DoVerb(Word.WdOLEVerb.wdOLEVerbUIActivate)
                        Exit Sub
                    End If
                End If
            End If
        Next
L0:
        MsgBox(Err.Number & " : : " & Err.Description)
    End Sub
End Class
