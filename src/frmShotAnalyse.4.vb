' Builds the analysis form's narrative text from the shot-type filter checkboxes, hides the filter
' panels, and tests a point's in-game score against the score and player filters.
' AddNarrativeShotType only appends to txtNarrative, so whatever heading precedes it must already
' be written. InGameScoreFilter reads the checkbox states each time it is called, so its result
' follows the current form settings. Scores are read with the server's points on the left of the
' dash; TServingTmp decides whether that side belongs to player T or player O.
Partial Public Class frmShotAnalyse
    Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Appends one clause per call, with Type choosing the wording. For example, Type "Serve" with
  ''' winners, errors and In all checked (In enabled) gives a space, the Winners resource text and a
  ''' comma, then the Faults text and a comma, then the In text and a newline. Only the "Shot"
  ''' clause uses the winning checkbox's own caption.
  ''' </summary>
  Private Sub AddNarrativeShotType(ByVal Type As String)

    ' TYPE values are: Shot / Serve / Return

    If chkWinningShots.Checked = True Then
      If Type = "Shot" Then
        txtNarrative.Text &= " " & chkWinningShots.Text
      Else
        txtNarrative.Text &= " " & GetResString("Winners")
      End If
      ' A comma is added only when another term will follow: the error term, or the In term, which
      ' only non-Shot types can get.
      If chkErrors.Checked = True Or (Type <> "Shot" And chkIn.Checked = True And chkIn.Enabled = True) Then
        ' will be suffixing with "," 
        txtNarrative.Text &= ","
      End If
    End If

    ' Check if Error flag is checked and then add name of column
    If chkErrors.Checked = True Then
      ' Shot and Return take the errors checkbox caption. Serve uses the Faults resource string
      ' instead.
      If Type <> "Serve" Then
        txtNarrative.Text &= " " & chkErrors.Text
        ' will be suffixing with "," as long as IN option selected [BUT only if non-serve]
        If Type = "Return" And chkIn.Checked = True And chkIn.Enabled = True Then
          ' Shot never gets a trailing comma here, because the In term is never written for Shot.
          txtNarrative.Text &= ","
        End If
      Else
        ' serve
        txtNarrative.Text &= " " & GetResString("Faults")
        ' will be suffixing with "," as long as IN option selected
        If chkIn.Checked = True And chkIn.Enabled = True Then
          txtNarrative.Text &= ","
        End If
      End If
    End If
    ' final do we add IN check!
    If Type <> "Shot" Then
      ' In counts only when the box is both checked and enabled. This is the same test used for
      ' the commas above, so the punctuation and the terms stay in step.
      If chkIn.Checked = True And chkIn.Enabled = True Then
        txtNarrative.Text &= " " & GetResString("In")
      End If
    End If

    ' The newline is written even when no box is checked, which leaves an empty line in the
    ' narrative.
    txtNarrative.Text &= vbNewLine
  End Sub

  ''' <summary>
  ''' Only the form's direct child controls are visited, so panels nested in other containers are
  ''' not affected. Hide changes visibility only, so the collection being enumerated does not
  ''' change.
  ''' </summary>
  Private Sub HideFilterPanels()
    ' pnlKey is skipped by name and keeps its current visibility.
    For Each _ctl As System.Windows.Forms.Control In Me.Controls
      If TypeOf _ctl Is System.Windows.Forms.Panel Then
        If _ctl.Name <> "pnlKey" Then
          _ctl.Hide()
        End If
      End If
    Next
  End Sub

  ''' <summary>
  ''' Returns True when the score's checkbox is ticked and, for unequal scores, the shot's player
  ''' (TShot True means T) and that player's leading or trailing state match the player and Up/Down
  ''' boxes. Level scores test only their score box.
  ''' </summary>
  Private Function InGameScoreFilter(ByVal ScoreTmp As String, ByVal TShot As Boolean, ByVal TServingTmp As Boolean) As Boolean
    ' A Boolean Select: True means T is serving, and any other value goes to the receiving branch.
    Select Case TServingTmp
      Case True
        Select Case ScoreTmp
          Case "15-"
            ' T is serving and leads 15-0. A T shot needs PlayerT and Up, while an O shot needs
            ' PlayerO and Down.
            Return chk1500.Checked And ((TShot = True And chkPlayerT.Checked = True And chkUp.Checked = True) Or (TShot = False And chkPlayerO.Checked = True And chkDown.Checked = True))
          Case "30-"
            Return chk3000.Checked And ((TShot = True And chkPlayerT.Checked = True And chkUp.Checked = True) Or (TShot = False And chkPlayerO.Checked = True And chkDown.Checked = True))
          Case "40-"
            Return chk4000.Checked And ((TShot = True And chkPlayerT.Checked = True And chkUp.Checked = True) Or (TShot = False And chkPlayerO.Checked = True And chkDown.Checked = True))
          Case "-15"
            Return chk0015.Checked And ((TShot = True And chkPlayerT.Checked = True And chkDown.Checked = True) Or (TShot = False And chkPlayerO.Checked = True And chkUp.Checked = True))
          ' Level scores ignore the player and Up/Down boxes entirely.
          Case "15-15"
            Return chk1515.Checked
          Case "30-15"
            Return chk3015.Checked And ((TShot = True And chkPlayerT.Checked = True And chkUp.Checked = True) Or (TShot = False And chkPlayerO.Checked = True And chkDown.Checked = True))
          Case "40-15"
            Return chk4015.Checked And ((TShot = True And chkPlayerT.Checked = True And chkUp.Checked = True) Or (TShot = False And chkPlayerO.Checked = True And chkDown.Checked = True))
          Case "-30"
            Return chk0030.Checked And ((TShot = True And chkPlayerT.Checked = True And chkDown.Checked = True) Or (TShot = False And chkPlayerO.Checked = True And chkUp.Checked = True))
          Case "15-30"
            Return chk1530.Checked And ((TShot = True And chkPlayerT.Checked = True And chkDown.Checked = True) Or (TShot = False And chkPlayerO.Checked = True And chkUp.Checked = True))
          Case "30-30"
            Return chk3030.Checked
          Case "40-30"
            Return chk4030.Checked And ((TShot = True And chkPlayerT.Checked = True And chkUp.Checked = True) Or (TShot = False And chkPlayerO.Checked = True And chkDown.Checked = True))
          Case "-40"
            Return chk0040.Checked And ((TShot = True And chkPlayerT.Checked = True And chkDown.Checked = True) Or (TShot = False And chkPlayerO.Checked = True And chkUp.Checked = True))
          Case "15-40"
            Return chk1540.Checked And ((TShot = True And chkPlayerT.Checked = True And chkDown.Checked = True) Or (TShot = False And chkPlayerO.Checked = True And chkUp.Checked = True))
          Case "30-40"
            Return chk3040.Checked And ((TShot = True And chkPlayerT.Checked = True And chkDown.Checked = True) Or (TShot = False And chkPlayerO.Checked = True And chkUp.Checked = True))
          ' "40-D" and "D-40" are grouped with 40-40 under the deuce checkbox.
          Case "40-40", "40-D", "D-40"
            Return chk4040.Checked
          ' Server advantage counts as the server being up, in the same way as a server lead.
          Case "A-40", "A-D"
            Return chkA40.Checked And ((TShot = True And chkPlayerT.Checked = True And chkUp.Checked = True) Or (TShot = False And chkPlayerO.Checked = True And chkDown.Checked = True))
          Case "40-A", "D-A"
            Return chk40A.Checked And ((TShot = True And chkPlayerT.Checked = True And chkDown.Checked = True) Or (TShot = False And chkPlayerO.Checked = True And chkUp.Checked = True))
          ' Any string not listed, such as 0-0 or an empty score, falls through to the 0-0
          ' checkbox.
          Case Else
            Return chk0000.Checked
             '0-0
        End Select
      ' Here T receives, so a server lead means T is down. Each case mirrors the serving branch
      ' with Up and Down swapped for each player.
      Case Else
        ' make sure that if receiving then "flip" options
        Select Case ScoreTmp
          Case "15-"
            ' For example, at "15-" with T receiving, a T shot passes only with PlayerT and Down,
            ' while an O shot needs PlayerO and Up.
            Return chk1500.Checked And ((TShot = False And chkPlayerO.Checked = True And chkUp.Checked = True) Or (TShot = True And chkPlayerT.Checked = True And chkDown.Checked = True))
          Case "30-"
            Return chk3000.Checked And ((TShot = False And chkPlayerO.Checked = True And chkUp.Checked = True) Or (TShot = True And chkPlayerT.Checked = True And chkDown.Checked = True))
          Case "40-"
            Return chk4000.Checked And ((TShot = False And chkPlayerO.Checked = True And chkUp.Checked = True) Or (TShot = True And chkPlayerT.Checked = True And chkDown.Checked = True))
          Case "-15"
            Return chk0015.Checked And ((TShot = False And chkPlayerO.Checked = True And chkDown.Checked = True) Or (TShot = True And chkPlayerT.Checked = True And chkUp.Checked = True))
          Case "15-15"
            Return chk1515.Checked
          Case "30-15"
            Return chk3015.Checked And ((TShot = False And chkPlayerO.Checked = True And chkUp.Checked = True) Or (TShot = True And chkPlayerT.Checked = True And chkDown.Checked = True))
          Case "40-15"
            Return chk4015.Checked And ((TShot = False And chkPlayerO.Checked = True And chkUp.Checked = True) Or (TShot = True And chkPlayerT.Checked = True And chkDown.Checked = True))
          Case "-30"
            Return chk0030.Checked And ((TShot = False And chkPlayerO.Checked = True And chkDown.Checked = True) Or (TShot = True And chkPlayerT.Checked = True And chkUp.Checked = True))
          Case "15-30"
            Return chk1530.Checked And ((TShot = False And chkPlayerO.Checked = True And chkDown.Checked = True) Or (TShot = True And chkPlayerT.Checked = True And chkUp.Checked = True))
          Case "30-30"
            Return chk3030.Checked
          Case "40-30"
            Return chk4030.Checked And ((TShot = False And chkPlayerO.Checked = True And chkUp.Checked = True) Or (TShot = True And chkPlayerT.Checked = True And chkDown.Checked = True))
          Case "-40"
            Return chk0040.Checked And ((TShot = False And chkPlayerO.Checked = True And chkDown.Checked = True) Or (TShot = True And chkPlayerT.Checked = True And chkUp.Checked = True))
          Case "15-40"
            Return chk1540.Checked And ((TShot = False And chkPlayerO.Checked = True And chkDown.Checked = True) Or (TShot = True And chkPlayerT.Checked = True And chkUp.Checked = True))
          Case "30-40"
            Return chk3040.Checked And ((TShot = False And chkPlayerO.Checked = True And chkDown.Checked = True) Or (TShot = True And chkPlayerT.Checked = True And chkUp.Checked = True))
          Case "40-40", "40-D", "D-40"
            Return chk4040.Checked
          ' Server advantage here means O is up and T is down.
          Case "A-40", "A-D"
            Return chkA40.Checked And ((TShot = False And chkPlayerO.Checked = True And chkUp.Checked = True) Or (TShot = True And chkPlayerT.Checked = True And chkDown.Checked = True))
          Case "40-A", "D-A"
            Return chk40A.Checked And ((TShot = False And chkPlayerO.Checked = True And chkDown.Checked = True) Or (TShot = True And chkPlayerT.Checked = True And chkUp.Checked = True))
          ' The same fallback as in the serving branch, so an unmatched score string depends only
          ' on the 0-0 checkbox.
          Case Else
            Return chk0000.Checked
             '0-0
        End Select
    End Select
  End Function
 End Class
