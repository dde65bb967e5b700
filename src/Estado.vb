''' <summary>
''' Hard-coded collision and zone tables for a set of numbered screens, where each function takes a
''' screen number and an x,y position and answers from fixed rectangles. Pared pushes x out of
''' walls. Suelo moves y onto floors and platforms and through climbing zones. Salidas gives the
''' screen reached at an exit, and Objetos names the kind of zone at a point. No state is shared:
''' inside each Select Case branch the If blocks run top to bottom, each sees the value left by the
''' earlier ones, and so reordering rules can change results. The tables treat larger y as further
''' down: floors are caps such as y &gt;= 120 becoming 120, and climbing subtracts from y.
''' </summary>
Module Estado
  ''' <summary>
  ''' Returns x adjusted for the walls of screen numero; y only chooses which rules apply and is
  ''' never changed here. With no As clause, the Short comes back boxed as Object. A screen number
  ''' with no Case gets only the two global limits.
  ''' </summary>
  Public Function Pared(ByVal numero As Short, ByVal x As Short, ByVal y As Short)

    'Límites estáticos
    If x >= 680 Then
      x = 680
    End If
    If x <= -32 Then
      x = -32
    End If

    ' Most rules are one of two shapes: an open-ended clamp at a room edge, or a narrow band
    ' (usually about 10 units wide) beside a solid block that snaps x to the band's outer side. A
    ' band only stops a position that lands inside it, so it holds only while x moves by less than
    ' the band's width between calls.
    Select Case numero
      'Pantalla: sala de los cofres
      Case 1
        ' The unconditional clamp at 0 keeps x above -32 on this screen, so no left-edge exit test
        ' can be met here.
        If x <= 0 Then
          x = 0
        End If
        ' In the lower part (y > 90) the wall stands at 580, before the general cap at 615. For
        ' example, x=620 with y=100 becomes 580 here, and the 615 test that follows then leaves it
        ' alone.
        If ((x >= 580) And (y > 90)) Then
          x = 580
        End If
        If x >= 615 Then
          x = 615
        End If
        ' Only the upper part (y <= -64) has a wall at 42; lower down x may go left to 0.
        If ((x <= 42) And (y <= -64)) Then
          x = 42
        End If
      ' Pantalla: cadena traicionera
      Case 2
        ' The left edge is closed only below y 90. Higher up, x can reach -32, where Salidas sends
        ' screen 2 to screen 1.
        If ((x <= 0) And (y > 90)) Then
          x = 0
        End If
        ' For y > -70 the room ends at 562. At y <= -70 x can reach 615, which Salidas treats as
        ' the right exit only when y <= -74.
        If ((x >= 562) And (y > -70)) Then
          x = 562
        End If
        If x >= 615 Then
          x = 615
        End If
      ' Pantalla: tartaros frente martillo
      Case 3
        If ((x <= 0) And (y > -20)) Then
          x = 0
        End If
        ' The 615 stop applies only for y > -70. Higher up, x runs on to 645, past the 615 test
        ' that Salidas uses for this screen's right exit.
        If ((x >= 615) And (y > -70)) Then
          x = 615
        End If
        If x >= 645 Then
          x = 645
        End If
        ' This is a one-sided band: x=505 with y=-80 becomes 501. Nothing pushes from the right,
        ' so a position coming from above 512 is not stopped here.
        If ((x >= 501) And (x <= 512) And (y <= -64)) Then
          x = 501
        End If
        ' This is the same one-sided shape for the middle height range -64 <= y < 90, holding x at
        ' 451.
        If ((x >= 451) And (x <= 461) And (y >= -64) And (y < 90)) Then
          x = 451
        End If
      ' Pantalla: Volcán
      Case 4
        ' The left edge closes only for y <= -10. Below that, x can reach -32 and Salidas sends
        ' screen 4 to screen 5.
        If ((x <= 0) And (y <= -10)) Then
          x = 0
        End If
        ' These bands use strict inequalities, so x exactly 485 or 505 is left untouched. Inside
        ' the band, x is thrown to 505 (right side), while the next rule throws 439..449 to 438
        ' (left side).
        If ((x > 485) And (x < 505) And (y >= -9)) Then
          x = 505
        End If
        If ((x > 438) And (x < 450) And (y >= -9)) Then
          x = 438
        End If
        If ((x > 568) And (x < 578) And (y >= -8)) Then
          x = 568
        End If
        ' This wall at 10 exists only in the height slice -107..-60.
        If ((x >= 10) And (x <= 30) And (y >= -107) And (y <= -60)) Then
          x = 10
        End If
        If ((x >= 385) And (x <= 408) And (y >= -14) And (y <= 50)) Then
          x = 408
        End If
        If ((x >= 422) And (x <= 432) And (y <= -106)) Then
          x = 422
        End If
        ' The order matters where this band and the next overlap. For x=469 and y=-106, this rule
        ' gives 470, then the next rule (468..480, y between -106 and -10) pulls it back to 468.
        If ((x >= 460) And (x <= 470) And (y <= -106)) Then
          x = 470
        End If
        If ((x >= 468) And (x <= 480) And (y >= -106) And (y <= -10)) Then
          x = 468
        End If
        If ((x >= 495) And (x <= 505) And (y >= -106) And (y <= -10)) Then
          x = 505
        End If
        If x >= 615 Then
          x = 615
        End If
      ' Pantalla: sala del video
      Case 5
        ' The two paired bands enclose a block: 536..546 snaps right to 546 and 490..500 snaps
        ' left to 490, so between y -99 and 44 x cannot settle in 501..535.
        If ((x >= 536) And (x <= 546) And (y >= -99) And (y <= 44)) Then
          x = 546
        End If
        If ((x >= 490) And (x <= 500) And (y >= -99) And (y <= 44)) Then
          x = 490
        End If
        ' This is a second block over 423..449 for y <= 49, built the same way from the bands
        ' 450..460 (to 460) and 412..422 (to 412).
        If ((x <= 460) And (x >= 450) And (y <= 49)) Then
          x = 460
        End If
        If ((x >= 412) And (x <= 422) And (y <= 49)) Then
          x = 412
        End If
        If ((x <= 162) And (x >= 152) And (y <= 45)) Then
          x = 162
        End If
        If ((x >= 112) And (x <= 122) And (y <= 45)) Then
          x = 112
        End If
        ' These pillars only reach down to y -95, so positions higher than that pass over them.
        If ((y >= -95) And (x >= 176) And (x <= 186)) Then
          x = 176
        End If
        If ((y >= -95) And (x >= 238) And (x <= 248)) Then
          x = 248
        End If
        If ((y >= -95) And (x <= 76) And (x >= 66)) Then
          x = 76
        End If
        If ((y >= -95) And (x <= 36) And (x >= 26)) Then
          x = 26
        End If
        If x <= 0 Then
          x = 0
        End If
        ' The right wall applies only for y >= -97, so the top strip can reach the screen's global
        ' limit.
        If ((x >= 575) And (y >= -97)) Then
          x = 575
        End If
      ' Pantalla: sala del grifo
      Case 6
        ' This unconditional minimum keeps x at 12 or more, so the -32 left-exit value is never
        ' reached on screen 6.
        If x < 12 Then
          x = 12
        End If
        If ((y > -18) And (x <= 22)) Then
          x = 22
        End If
        ' This is a one-sided wall in the top strip (y < -73), holding x at 574.
        If ((y < -73) And (x >= 574) And (x <= 584)) Then
          x = 574
        End If
      ' Pantalla: sala de la resurrección
      Case 7
        ' The three bands form walls across the same height slice -128..38: x entering 37..47 goes
        ' to 37, 72..82 goes to 82, and 4..14 goes to 14.
        If ((x >= 37) And (x <= 47) And (y >= -128) And (y <= 38)) Then
          x = 37
        End If
        If ((x >= 72) And (x <= 82) And (y >= -128) And (y <= 38)) Then
          x = 82
        End If
        If ((x >= 4) And (x <= 14) And (y >= -128) And (y <= 38)) Then
          x = 14
        End If
        If ((x >= 113) And (x <= 123) And (y <= -115)) Then
          x = 113
        End If
        If ((x >= 169) And (x <= 179) And (y <= -7)) Then
          x = 169
        End If
        If ((x <= 218) And (x >= 208) And (y <= -24)) Then
          x = 218
        End If
        If ((x >= 153) And (x <= 163) And (y > 22)) Then
          x = 153
        End If
        If ((x >= 207) And (x <= 217) And (y > 22)) Then
          x = 217
        End If
        ' This band is wider than most (376..402), so a faster step from the left is still caught
        ' and returned to 376.
        If ((x >= 376) And (x <= 402) And (y > 22)) Then
          x = 376
        End If
        If ((x >= 415) And (x <= 425) And (y > 22)) Then
          x = 425
        End If
        If ((x >= 404) And (x <= 414) And (y < -32)) Then
          x = 414
        End If
        If ((x >= 369) And (x <= 379) And (y < -20)) Then
          x = 369
        End If
        If ((x >= 506) And (x <= 516) And (y >= -128) And (y <= 25)) Then
          x = 506
        End If
        If ((x >= 536) And (x <= 546) And (y >= -128) And (y <= 25)) Then
          x = 546
        End If
        ' This open-ended right wall holds for y between -128 and 74 only.
        If ((x >= 566) And (y >= -128) And (y <= 74)) Then
          x = 566
        End If
      ' Pantalla: sala final clave
      Case 8
        ' The left wall at 23 covers only y -94..16.
        If ((y >= -94) And (y <= 16) And (x <= 23)) Then
          x = 23
        End If
        If ((y >= -40) And (y <= 25) And (x >= 190) And (x <= 202)) Then
          x = 202
        End If
        If ((y >= -40) And (y <= 25) And (x >= 154) And (x <= 164)) Then
          x = 154
        End If
        If ((y >= 25) And (x >= 426) And (x <= 446)) Then
          x = 426
        End If
        If ((y >= 25) And (x >= 461) And (x <= 481)) Then
          x = 481
        End If
        If ((y <= -31) And (x >= 332) And (x <= 352)) Then
          x = 352
        End If
        If ((y <= -31) And (x >= 307) And (x <= 327)) Then
          x = 307
        End If
        If ((y <= -65) And (x >= 500) And (x <= 520)) Then
          x = 500
        End If
        If ((y <= -65) And (x >= 528) And (x <= 548)) Then
          x = 548
        End If
        ' This unconditional cap at 572 keeps x below 615, so screen 8 never reaches a right-edge
        ' exit.
        If x >= 572 Then
          x = 572
        End If
      ' Screen 9 uses the same unconditional right cap. Its left wall applies only for y >= -7, so
      ' x <= -32 (exit to 4 in Salidas) needs y < -7.
      Case 9
        If x >= 574 Then
          x = 574
        End If
        If ((x <= 30) And (y >= -7)) Then
          x = 30
        End If
      ' Pantalla: Sala al final del agujero de la Sala de los cofres
      Case 10
        If ((x >= 410) And (x <= 420) And (y >= -56)) Then
          x = 410
        End If
        If ((x >= 445) And (x <= 455) And (y >= -56)) Then
          x = 455
        End If
        ' The right wall holds only for y <= 85; lower positions can reach 615, the exit to screen
        ' 11 in Salidas.
        If ((x >= 582) And (y <= 85)) Then
          x = 582
        End If
      ' Pantalla: salida del ultimo agujero
      Case 11
        If ((x >= 576) And (y >= -69)) Then
          x = 576
        End If
        ' Here the left limit is -4 rather than -32 for y <= 30, so the left exit only opens lower
        ' down, at y > 30.
        If ((x <= -4) And (y <= 30)) Then
          x = -4
        End If
      ' Pantalla: Intro
      Case 12
        If ((x <= 34) And (y <= 77)) Then
          x = 34
        End If
        If ((x >= 55) And (x <= 65) And (y >= -116)) Then
          x = 55
        End If
        If ((x >= 91) And (x <= 101) And (y >= -116)) Then
          x = 101
        End If
        ' This unconditional cap at 555 means screen 12 has no right-edge exit. Its exits are the
        ' left edge and the pillar openings that Salidas checks.
        If x >= 555 Then
          x = 555
        End If
        If ((x >= 484) And (x <= 494) And (y >= -99) And (y <= 40)) Then
          x = 484
        End If
        If ((x >= 520) And (x <= 530) And (y >= -99) And (y <= 40)) Then
          x = 530
        End If
      ' Pantalla: sala del Master Mind
      Case 13
        If x >= 583 Then
          x = 583
        End If
        ' For y <= -64 x stops at -6, short of the -32 left exit.
        If ((x <= -6) And (y <= -64)) Then
          x = -6
        End If
      ' Pantalla: sala de los zargones
      Case 14
        ' The right wall spans only y -64..34. Outside that slice x can reach 615, where Salidas
        ' picks screen 13 or 12 by height.
        If ((x >= 583) And (y >= -64) And (y <= 34)) Then
          x = 583
        End If
        If ((x <= -6) And (y <= -64)) Then
          x = -6
        End If
      Case 15
        If x <= 10 Then
          x = 10
        End If
        If ((x >= 550) And (y >= -105) And (y <= 52)) Then
          x = 550
        End If
      ' Pantalla: ultima escena de confrontación
      Case 16
        ' This band is 20 units wide (200..219) and pushes right. Together with 165..175 pushing
        ' left, it keeps x out of 176..199 for y -140..22.
        If ((x <= 219) And (x >= 200) And (y <= 22) And (y >= -140)) Then
          x = 219
        End If
        If ((x >= 165) And (x <= 175) And (y <= 22) And (y >= -140)) Then
          x = 165
        End If
        If ((x >= 326) And (x <= 336) And (y <= 22) And (y >= -140)) Then
          x = 326
        End If
        If ((x >= 372) And (x <= 382) And (y <= 22) And (y >= -140)) Then
          x = 382
        End If
        If ((x <= 10) And (y <= 22)) Then
          x = 10
        End If
      ' Pantalla: sala del Tartaro Jefe
      Case 17
        If ((x <= 102) And (y >= 101)) Then
          x = 102
        End If
        If ((y >= 38) And (x >= 424) And (x <= 434)) Then
          x = 424
        End If
        If ((y >= -148) And (x >= 466) And (x <= 476)) Then
          x = 476
        End If
        If ((y >= -4) And (x >= 432) And (x <= 442)) Then
          x = 432
        End If
        If ((y >= -148) And (y <= 0) And (x >= 424) And (x <= 434)) Then
          x = 424
        End If
        If ((x <= -14) And (y <= 21)) Then
          x = -14
        End If
        If ((y <= -156) And (x >= 481) And (x <= 491)) Then
          x = 481
        End If
        If ((y <= -133) And (x >= 488) And (x <= 498)) Then
          x = 488
        End If
        If ((y <= -105) And (x >= 502) And (x <= 512)) Then
          x = 502
        End If
        ' This band and the one at the end overlap on 513..515, and the first match decides. For
        ' x=514 with y=0, this rule gives 505 and the later 513..546 rule no longer applies. x=520
        ' skips this one and is moved to 546.
        If ((x >= 505) And (x <= 515) And (y <= 71)) Then
          x = 505
        End If
        If ((y >= -125) And (x >= 570)) Then
          x = 570
        End If
        If ((x >= 513) And (x <= 546) And (y <= 71)) Then
          x = 546
        End If
    End Select
    ' Any y and any unmatched x pass through, apart from the global clamp.
    Return x

  End Function

  ''' <summary>
  ''' Returns the screen number reached from position x,y on screen numero. It returns 0 when no
  ''' rule matches, because resultado is then never assigned and keeps the Short default. The -32
  ''' and 615 thresholds line up with the limits that Pared applies to x.
  ''' </summary>
  Public Function Salidas(ByVal numero As Short, ByVal x As Short, ByVal y As Short)
    Dim resultado As Short

    ' Within a case a later match overwrites an earlier one, so the last true rule decides the
    ' answer.
    Select Case numero
      'Pantalla: plataformas mecánicas
      Case 1
        ' Only the upper part of the right edge (y <= 22) leads on. Lower on the edge, the result
        ' stays 0.
        If ((x >= 615) And (y <= 22)) Then
          resultado = 2
        End If
        'Pantalla: cadena traicionera
      Case 2
        If ((x >= 615) And (y <= -74)) Then
          resultado = 3
        End If
        If x <= -32 Then
          resultado = 1
        End If
        ' y >= 162 is a downward exit. With the same screen number, Suelo caps y at 120 everywhere
        ' on screen 2 except 244 < x < 310, so y can only reach 162 through that gap.
        If y >= 162 Then
          resultado = 4
        End If
        'Pantalla: tartaros frente martillo
      Case 3
        If x <= -32 Then
          resultado = 2
        End If
        If x >= 615 Then
          resultado = 10
        End If
        'Pantalla: volcán
      Case 4
        If x <= -32 Then
          resultado = 5
        End If
        If x >= 615 Then
          resultado = 9
        End If
        ' This is an upward exit. Suelo subtracts 6 from y on every call while 513 < x < 551 on
        ' screen 4, with no lower bound there. For example, y=-190 becomes -196 and then -202 over
        ' two calls, and the second value leads to screen 1.
        If y <= -200 Then
          resultado = 1
        End If
        'Pantalla: junto a los cofres
      Case 5
        ' Suelo's floor on screen 5 (y capped at 86) covers only x >= 60, so the fall to 162
        ' happens left of that.
        If y >= 162 Then
          resultado = 6
        End If
        'Pantalla: sala del grifo
      Case 6
        If x >= 615 Then
          resultado = 7
        End If
        'Pantalla: sala resurrección
      Case 7
        If x <= -32 Then
          resultado = 6
        End If
        If x >= 615 Then
          resultado = 8
        End If
        'Pantalla: final
      Case 8
        If x <= -32 Then
          resultado = 7
        End If
        ' Suelo's screen 8 column 543 < x < 576 raises y by 6 per call while y > -228, which
        ' carries it past -208 to screen 9.
        If y <= -208 Then
          resultado = 9
        End If
        'Pantalla: Sala después del Volcán
      Case 9
        If x <= -32 Then
          resultado = 4
        End If
        'Pantalla: final hacia volcan
      Case 10
        If x <= -32 Then
          resultado = 3
        End If
        If x >= 615 Then
          resultado = 11
        End If
        'Pantalla: final final HASTA el agujero intro
      Case 11
        If x <= -32 Then
          resultado = 10
        End If
        If x >= 615 Then
          resultado = 12
        End If
        'Pantalla: Intro
      Case 12
        If x <= -32 Then
          resultado = 11
        End If
        'Espacio entre los pilares vacio
        If (x >= 138 And x < 168) And (y >= 0 And y <= 5) Then
          resultado = 14
        End If
        If (x >= 274 And x < 314) And (y >= 0 And y <= 5) Then
          resultado = 14
        End If
        'Lugar por el que se coge la llave magica
        If (x >= 426 And x < 466) And (y >= 0 And y <= 5) Then
          resultado = 13
        End If
        'Pantalla: Bajo el agujero hacia el Master Mind
      Case 13
        ' The left edge is split by height: -10..28 goes to 12 and y >= 58 goes to 14. Between 28
        ' and 58 there is no match and the result is 0.
        If x <= -32 And y <= 28 And y >= -10 Then
          resultado = 12
        End If
        If x <= -32 And y >= 58 Then
          resultado = 14
        End If
        'Pantalla: Sala de los Zargones
      Case 14
        If x <= -32 And y <= 28 And y >= -10 Then
          resultado = 15
        End If
        If x <= -32 And y >= 58 Then
          resultado = 12
        End If
        ' These two right-edge rules overlap for 58 <= y < 78, and the later one wins. y=60 gives
        ' 12, y=80 gives 13, and y=0 gives 12.
        If x >= 615 And y >= 58 Then
          resultado = 13
        End If
        If x >= 615 And y < 78 Then
          resultado = 12
        End If
        'Pantalla: Sala del Guerrero
      Case 15
        If x >= 615 And y >= 58 Then
          resultado = 16
        End If
        'Pantalla: Sala de la estatua
      Case 16
        If x <= -32 And y >= 58 Then
          resultado = 15
        End If
        If x >= 615 And y <= 25 Then
          resultado = 17
        End If
        'Pantalla: Azote lateral
      Case 17
        If x >= 615 Then
          resultado = 18
        End If
        'Pantalla: sala del Tartaro Jefe
      Case 18
        If x >= 615 Then
          resultado = 19
        End If
        'Pantalla: Sala con los esqueletos
      Case 19
        If x >= 615 Then
          resultado = 20
        End If
        If x <= -32 Then
          resultado = 18
        End If
        'Pantalla: Almacén
      Case 20
        If x <= -32 Then
          resultado = 19
        End If


    End Select
    ' The value is a Short returned without an As clause, so it reaches the caller as Object.
    Return resultado

  End Function

  ''' <summary>
  ''' Returns y adjusted for screen numero; x only chooses rules and is not returned. There are
  ''' three kinds of rule. A cap (y &gt;= F becomes F) is a solid floor. A landing band a few units
  ''' below a platform top snaps y up onto it. A zone changes y by -2 or -6 (upward) or +2
  ''' (downward) on every call while the position stays inside it.
  ''' </summary>
  Public Function Suelo(ByVal numero As Short, ByVal x As Short, ByVal y As Short)

    'Límites estáticos
    If y <= -500 Then
      y = -500
    End If
    If y >= 500 Then
      y = 500
    End If


    Select Case numero
      'Pantalla: plataformas mecánicas
      Case 1
        ' This is screen 1's floor. The following bands are platform tops: for example, x=400 with
        ' y=25 snaps to 22, but y=27 is outside 22..26 and passes untouched.
        If y >= 120 Then
          y = 120
        End If
        If ((x >= 364) And (y >= 22) And (y <= 26)) Then
          y = 22
        End If
        If ((x < 396) And (y >= -66) And (y <= -64)) Then
          y = -66
        End If
        If ((x >= 462) And (y >= -74) And (y <= -70)) Then
          y = -74
        End If
        ' This climbing zone has the same rectangle that Objetos labels Escalera on screen 1. It
        ' moves y up 2 per call, so y=99 becomes 97, and it stops acting once y is -66 or less.
        If ((x > 259) And (x < 309) And (y < 100) And (y > -66)) Then
          y = y - 2
        End If
        If ((x >= 332) And (x <= 368) And (y >= -78) And (y <= -74)) Then
          y = -78
        End If
        If ((x >= 204) And (x <= 264) And (y >= -78) And (y <= -74)) Then
          y = -78
        End If
        If ((x >= 56) And (x <= 116) And (y >= -78) And (y <= -74)) Then
          y = -78
        End If
        'Pantalla: cadena traicionera
      Case 2
        If ((x < 148) And (y >= -74) And (y <= -70)) Then
          y = -74
        End If
        If ((x > 186) And (x < 380) And (y >= -66) And (y <= -64)) Then
          y = -66
        End If
        If ((x > 445) And (y >= -74) And (y <= -70)) Then
          y = -74
        End If
        If ((x >= -64) And (x <= 230) And (y >= 22) And (y <= 26)) Then
          y = 22
        End If
        If ((x >= 346) And (y >= 22) And (y <= 26)) Then
          y = 22
        End If
        ' The floor is split in two, leaving 244 < x < 310 without a cap. That gap is how y can
        ' grow to Salidas's 162 exit on screen 2.
        If ((y >= 120) And (x <= 244)) Then
          y = 120
        End If
        If ((y >= 120) And (x >= 310)) Then
          y = 120
        End If
        If ((x > 259) And (x < 309) And (y < 100) And (y > -66)) Then
          y = y - 2
        End If
        If ((x >= 332) And (x <= 368) And (y >= -78) And (y <= -74)) Then
          y = -78
        End If
        If ((x >= 204) And (x <= 264) And (y >= -78) And (y <= -74)) Then
          y = -78
        End If
        If ((x >= 56) And (x <= 116) And (y >= -78) And (y <= -74)) Then
          y = -78
        End If
        'Pantalla: tartaros frente martillo
      Case 3
        If ((x < 132) And (y >= -74) And (y <= -64)) Then
          y = -74
        End If
        If ((x >= 236) And (x < 288) And (y >= -66) And (y <= -64)) Then
          y = -66
        End If
        If ((x >= 312) And (x < 410) And (y >= -74) And (y <= -70)) Then
          y = -74
        End If
        ' The three adjacent bands form steps at -70, -66 and -60. Where they touch, the earlier
        ' rule wins: at x=489, y=-65 snaps to -70, and the next band (-66..-62) no longer matches.
        If ((x >= 455) And (x <= 489) And (y >= -70) And (y <= -63)) Then
          y = -70
        End If
        If ((x >= 489) And (x <= 508) And (y >= -66) And (y <= -62)) Then
          y = -66
        End If
        If ((x >= 508) And (y >= -60) And (y <= -56)) Then
          y = -60
        End If
        If ((x < 76) And (y >= 16) And (y <= 20)) Then
          y = 16
        End If
        If ((x > 97) And (x < 195) And (y >= 16) And (y <= 20)) Then
          y = 16
        End If
        If ((x > 314) And (x < 403) And (y >= 16) And (y <= 20)) Then
          y = 16
        End If
        If y >= 120 Then
          y = 120
        End If
        If ((x > 240) And (x < 290) And (y < 100) And (y > -66)) Then
          y = y - 2
        End If
        'Pantalla: volcán
      Case 4
        If y >= 114 Then
          y = 114
        End If
        If ((x > 12) And (x < 518) And (y >= -110) And (y <= -105)) Then
          y = -110
        End If
        If ((x > 565) And (x < 620) And (y >= -110) And (y <= -105)) Then
          y = -110
        End If
        If ((x < 405) And (y >= -17) And (y <= -12)) Then
          y = -17
        End If
        If ((x > 433) And (x < 513) And (y >= -13) And (y <= -10)) Then
          y = -13
        End If
        If ((x > 565) And (x < 629) And (y >= -11) And (y <= -8)) Then
          y = -11
        End If
        ' This column has no y condition, so y rises by 6 on every call for as long as x stays in
        ' 514..550. Objetos marks this rectangle ENERGIA.
        If ((x > 513) And (x < 551)) Then
          y = y - 6
        End If
        'Pantalla: junto a los cofres
      Case 5
        ' The floor at 86 exists only for x >= 60. Left of that, nothing stops y growing until the
        ' global 500 clamp.
        If ((y >= 86) And (x >= 60)) Then
          y = 86
        End If
        If ((x > 620) And (y <= -108)) Then
          y = -108
        End If
        If ((x > 588) And (y >= -106) And (y <= -100)) Then
          y = -106
        End If
        If ((x >= 530) And (x <= 552) And (y >= -102) And (y <= -98)) Then
          y = -102
        End If
        ' This band spans 17 values (-114..-98), much deeper than the usual 4 to 6, so it catches
        ' larger steps onto that platform.
        If ((x >= 493) And (x <= 529) And (y >= -114) And (y <= -98)) Then
          y = -114
        End If
        If ((x >= 302) And (y >= -100) And (y <= -94) And (x <= 402)) Then
          y = -100
        End If
        If ((x >= 395) And (y >= -11) And (y <= -7) And (x <= 418)) Then
          y = -11
        End If
        If ((x >= 180) And (y >= -102) And (y <= -98) And (x <= 256)) Then
          y = -102
        End If
        If ((x >= 38) And (y >= -100) And (y <= -96) And (x <= 72)) Then
          y = -100
        End If
        ' These two climbing zones match the ESCALERA rectangles that Objetos gives for screen 5,
        ' apart from the lower y limits.
        If ((x >= 456) And (y >= -137) And (y <= 59) And (x <= 489)) Then
          y = y - 2
        End If
        If ((x >= 78) And (y >= -122) And (y <= 59) And (x <= 115)) Then
          y = y - 2
        End If
        ' This zone raises y by 6 for as long as y >= -135, and Objetos labels it ENERGIA over
        ' 266..306.
        If ((x >= 268) And (x <= 304) And (y >= -135)) Then
          y = y - 6
        End If
        'Pantalla: sala del grifo
      Case 6
        If ((y >= -129) And (y <= -123) And (x < 521)) Then
          y = -129
        End If
        ' This band has no x condition, so the -27 level is a platform across the whole width.
        If ((y >= -27) And (y <= -21)) Then
          y = -27
        End If
        If ((y >= 103) And (x >= 549)) Then
          y = 103
        End If
        If ((x <= 549) And (x >= 60) And (y > 91) And (y < 110)) Then
          y = 91
        End If
        If ((x < 60) And (y >= 87) And (y < 110)) Then
          y = 87
        End If
        ' Above y -80 in the right strip (x >= 584), y jumps straight to the -27 level rather than
        ' snapping within a narrow band.
        If ((y < -80) And (x >= 584)) Then
          y = -27
        End If
        'Pantalla: sala resurrección
      Case 7
        If y >= 112 Then
          y = 112
        End If
        If ((y >= -131) And (y <= -128) And (x < 78)) Then
          y = -131
        End If
        If ((y >= -131) And (y <= -128) And (x > 504)) Then
          y = -131
        End If
        If ((y >= -99) And (y <= -96) And (x > 335) And (x < 385)) Then
          y = -99
        End If
        If ((y >= -99) And (y <= -96) And (x > 195) And (x < 246)) Then
          y = -99
        End If
        If ((y >= 16) And (y <= 19) And (x > 135) And (x < 246)) Then
          y = 16
        End If
        If ((y >= 16) And (y <= 19) And (x > 344) And (x < 454)) Then
          y = 16
        End If
        If ((y >= -65) And (y <= -62) And (x > 79) And (x < 100)) Then
          y = -65
        End If
        If ((y >= -69) And (y <= -66) And (x > 484) And (x < 508)) Then
          y = -69
        End If
        If ((x <= 6) And (y >= -128) And (y <= -20)) Then
          y = -128
        End If
        ' This is the upper limit for screen 7. It runs before the lift columns below, so those
        ' can still subtract 6 from it in the same call.
        If y < -220 Then
          y = -220
        End If
        If ((x > 2) And (x < 48) And (y > -128)) Then
          y = y - 6
        End If
        ' These two lift columns have no y bound. Objetos reports ENERGIA in them down to y -210
        ' and PINCHOS above that height.
        If ((x > 246) And (x < 291)) Then
          y = y - 6
        End If
        If ((x > 303) And (x < 344)) Then
          y = y - 6
        End If
        If ((x > 543) And (x < 576) And (y > -128)) Then
          y = y - 6
        End If
        'Pantalla: final
      Case 8
        If y >= 125 Then
          y = 125
        End If
        If ((y >= 114) And (x > 48) And (x < 480)) Then
          y = 114
        End If
        If ((y >= 108) And (x >= 375) And (x <= 416)) Then
          y = 108
        End If
        If ((x >= 466) And (x <= 547) And (y >= 106)) Then
          y = 106
        End If
        ' These three bands overlap and cascade. For y=22 at x=400, the first gives 20, the next
        ' (12..24) gives 12, and the last (4..24) gives 4. At x=450 the result stops at 12, and at
        ' x=500 it stops at 20.
        If ((x >= 305) And (x <= 531) And (y >= 20) And (y <= 24)) Then
          y = 20
        End If
        If ((x >= 305) And (x <= 458) And (y >= 12) And (y <= 24)) Then
          y = 12
        End If
        If ((x >= 305) And (x <= 441) And (y >= 4) And (y <= 24)) Then
          y = 4
        End If
        If ((x >= 0) And (x <= 254) And (y >= 21) And (y <= 30)) Then
          y = 21
        End If
        If ((x <= 9) And (y >= -98) And (y <= -90)) Then
          y = -98
        End If
        If ((x >= 132) And (x <= 170) And (y >= -56) And (y <= -45)) Then
          y = -56
        End If
        If ((x >= 120) And (x <= 234) And (y >= -165) And (y <= -160)) Then
          y = -165
        End If
        If ((x >= 431) And (x <= 491) And (y >= -165) And (y <= -160)) Then
          y = -165
        End If
        If ((x >= 343) And (x <= 367) And (y >= -84) And (y <= -80)) Then
          y = -84
        End If
        If ((x > 20) And (x < 65) And (y >= -80) And (y <= 21)) Then
          y = y - 6
        End If
        If ((x > 76) And (x < 116) And (y >= -115) And (y <= 21)) Then
          y = y - 6
        End If
        If ((x > 124) And (x < 164) And (y >= -164) And (y <= 21)) Then
          y = y - 6
        End If
        If ((x >= 176) And (x < 217) And (y >= -164) And (y <= -85)) Then
          y = y - 6
        End If
        ' This lift carries y past -208, Salidas's upward exit to screen 9.
        If ((x > 543) And (x < 576) And (y > -228)) Then
          y = y - 6
        End If
        If ((x > 368) And (x < 397) And (y >= -85) And (y <= 8)) Then
          y = y - 6
        End If
        If ((x > 415) And (x < 455) And (y >= -123) And (y <= 8)) Then
          ' This is the only downward zone: y grows by 2 per call while it stays between -123 and
          ' 8.
          y = y + 2
        End If
        If ((x >= 470) And (x <= 503) And (y >= -163) And (y <= -14)) Then
          y = y - 2
        End If
      Case 9
        If ((y >= 102) And (x <= 543)) Then
          y = 102
        End If
        If ((y >= -28) And (y <= -24) And (x <= 498)) Then
          y = -28
        End If
        If ((y >= -31) And (y <= -24) And (x >= 308) And (x <= 498)) Then
          y = -31
        End If
        If ((x <= 11) And (y >= -127) And (y <= -98)) Then
          y = -127
        End If
        ' Just past the left edge (x < -8), a y of -13..-9 is lifted to the -28 level.
        If ((x < -8) And (y >= -13) And (y <= -9)) Then
          y = -28
        End If
        If ((x > 543) And (x < 576) And (y > -150)) Then
          y = y - 6
        End If
        If ((x >= 28) And (x <= 48) And (y <= 102) And (y >= -28)) Then
          y = y - 2
        End If
        'Pantalla: final final HASTA el agujero intro
      Case 10
        If y >= 120 Then
          y = 120
        End If
        If ((y >= -62) And (y <= -58) And (x >= 10) And (x <= 79)) Then
          y = -62
        End If
        If ((x >= 414) And (x <= 502) And (y >= -62) And (y <= -58)) Then
          y = -62
        End If
        If ((x >= 546) And (y >= -62) And (y <= -58)) Then
          y = -62
        End If
        If ((x >= 38) And (x <= 74) And (y <= 102) And (y >= -61)) Then
          y = y - 2
        End If
        If ((x >= 462) And (x <= 496) And (y <= 102) And (y >= -61)) Then
          y = y - 2
        End If
      Case 11
        If y >= 121 Then
          y = 121
        End If
        If ((x <= 62) And (y >= 24) And (y <= 29)) Then
          y = 24
        End If
        If ((x >= 90) And (y >= 24) And (y <= 29)) Then
          y = 24
        End If
        If ((x >= 28) And (y >= -73) And (y <= -66)) Then
          y = -73
        End If
        If ((x >= 62) And (x <= 90) And (y <= 110) And (y >= -68)) Then
          y = y - 2
        End If
      Case 12
        If y >= 124 Then
          y = 124
        End If
        If ((y >= 108) And (x >= 87)) Then
          y = 108
        End If
        If ((y >= -119) And (y <= -110) And (x >= 67) And (x <= 525)) Then
          y = -119
        End If
        ' This is the upper limit of the 32..55 ladder. The next rule keeps raising y there, so y
        ' stays near -168 while x is in that range.
        If ((x >= 32) And (x <= 55) And (y <= -168)) Then
          y = -168
        End If
        If ((x >= 32) And (x <= 55) And (y <= 120)) Then
          y = y - 2
        End If
        ' These pillar ladders are the same x ranges as Salidas's screen 12 openings. They stop at
        ' y 5, and from there the 0..5 exit band is reached.
        If ((x >= 138) And (x < 168) And (y <= 102) And (y >= 5)) Then
          y = y - 2
        End If
        If ((x >= 274) And (x < 314) And (y <= 102) And (y >= 5)) Then
          y = y - 2
        End If
        If ((x >= 426) And (x < 466) And (y <= 102) And (y >= 5)) Then
          y = y - 2
        End If
      Case 13
        If y >= 120 Then
          y = 120
        End If
        ' The band 24..33 is nine values deep and has no x condition, so it forms one full-width
        ' platform at 24.
        If ((y >= 24) And (y <= 33)) Then
          y = 24
        End If
        If ((y >= -74) And (y <= -68) And (x <= 490)) Then
          y = -74
        End If
      Case 14
        If y >= 120 Then
          y = 120
        End If
        If ((y >= 24) And (y <= 33)) Then
          y = 24
        End If
        If ((y >= -74) And (y <= -68) And (x <= 204)) Then
          y = -74
        End If
        If ((y >= -74) And (y <= -68) And (x >= 427)) Then
          y = -74
        End If
        ' This is a staircase of 16-wide steps rising toward the left edge. Each step snaps a
        ' short y range up to its own level. The step x ranges do not overlap, so at a given x at
        ' most one step can match, and a snap can still land y in a later step's y range only if x
        ' is also in that step.
        If ((y >= -4) And (y <= 0) And (x >= 148) And (x < 178)) Then
          y = -4
        End If
        If ((y >= -13) And (y <= -4) And (x >= 132) And (x < 148)) Then
          y = -13
        End If
        If ((y >= -19) And (y <= -13) And (x >= 116) And (x < 132)) Then
          y = -19
        End If
        If ((y >= -33) And (y <= -19) And (x >= 100) And (x < 116)) Then
          y = -33
        End If
        If ((y >= -45) And (y <= -33) And (x >= 84) And (x < 100)) Then
          y = -45
        End If
        If ((y >= -57) And (y <= -45) And (x >= 52) And (x < 84)) Then
          y = -57
        End If

        ' This is the mirror staircase on the right side, rising toward the right edge in the same
        ' 16-wide steps.
        If ((y >= -4) And (y <= 0) And (x >= 460) And (x < 476)) Then
          y = -4
        End If
        If ((y >= -13) And (y <= -4) And (x >= 476) And (x < 492)) Then
          y = -13
        End If
        If ((y >= -19) And (y <= -13) And (x >= 492) And (x < 508)) Then
          y = -19
        End If
        If ((y >= -33) And (y <= -19) And (x >= 508) And (x < 524)) Then
          y = -33
        End If
        If ((y >= -45) And (y <= -33) And (x >= 524) And (x < 540)) Then
          y = -45
        End If
        If ((y >= -57) And (y <= -45) And (x >= 540) And (x < 556)) Then
          y = -57
        End If
      Case 15
        If ((y >= -115) And (y <= -105) And (x >= 61)) Then
          y = -115
        End If
        If ((y >= -45) And (y <= -35) And (x <= 474)) Then
          y = -45
        End If
        If ((y >= 42) And (y <= 52) And (x >= 61)) Then
          y = 42
        End If
        If ((y >= 120)) Then
          y = 120
        End If
        'Pantalla: ultima escena de confrontación
      Case 16
        If y >= 122 Then
          y = 122
        End If
        If ((y >= 19) And (y <= 26) And (x >= 130) And (x <= 388)) Then
          y = 19
        End If
        If ((y >= 19) And (y <= 26) And (x >= 534)) Then
          y = 19
        End If
        If ((y >= 19) And (y <= 26) And (x <= 34)) Then
          y = 19
        End If
        If ((y >= -65) And (y <= -58) And (x <= 383 And x >= 248)) Then
          y = -65
        End If
        If ((y >= -65) And (y <= -58) And (x <= 183 And x >= 159)) Then
          y = -65
        End If
        If ((y >= -147) And (y <= -140) And (x <= 371 And x >= 175)) Then
          y = -147
        End If
        If ((y >= -3) And (y <= 3) And (x >= 375 And x <= 389)) Then
          y = -3
        End If

        If ((x >= 208) And (x <= 235) And (y >= 24) And (y <= 108)) Then
          y = y - 2
        End If
        If ((x >= 297) And (x <= 326) And (y <= 16) And (y >= -64)) Then
          y = y - 2
        End If
        If ((x >= 254) And (x <= 284) And (y <= -75) And (y >= -146)) Then
          y = y - 2
        End If
        'Pantalla: sala del Tartaro Jefe
      Case 17
        If ((x <= 95) And (y >= 97) And (y <= 107)) Then
          y = 97
        End If
        ' The wide floor at 127 covers x 63..467. Outside it, only the 97 and 95 landing bands
        ' catch y, and only when y is already inside their ranges.
        If ((x >= 63) And (x <= 467) And (y >= 127)) Then
          y = 127
        End If
        If ((x >= 468) And (y >= 95) And (y <= 106)) Then
          y = 95
        End If
        If ((x <= 412) And (x >= 307) And (y >= 5) And (y <= 10)) Then
          y = 5
        End If
        If ((x <= 257) And (x >= 146) And (y >= 5) And (y <= 10)) Then
          y = 5
        End If
        If ((x <= 77) And (y >= 5) And (y <= 10)) Then
          y = 5
        End If
        If ((x <= 455) And (y >= -96) And (y <= -85)) Then
          y = -96
        End If
        If ((x >= 513) And (y >= -130) And (y <= -127)) Then
          y = -130
        End If
        If ((x >= 428) And (x <= 461) And (y >= -147) And (y <= -140)) Then
          y = -147
        End If
        If ((x >= 454) And (x <= 486) And (y >= -16) And (y <= -6)) Then
          y = -16
        End If

        If ((x >= 344) And (x <= 380) And (y <= 99) And (y >= 11)) Then
          y = y - 2
        End If
        If ((x >= -4) And (x <= 34) And (y <= -5) And (y >= -45)) Then
          y = y - 2
        End If
        If ((x >= -4) And (x <= 34) And (y >= -203) And (y <= -120)) Then
          y = y - 2
        End If
        If ((x >= 374) And (y <= -39) And (y >= -97) And (x <= 415)) Then
          y = y - 2
        End If
        If ((x >= 543) And (x <= 573) And (y >= -128) And (y <= 89)) Then
          y = y - 2
        End If
        ' These two rules share the -47 level: the first catches y just below it (-47..-43), and
        ' the second pulls y up from just above it (-57..-47) for x <= 362. Objetos marks this
        ' height BARRA.
        If ((x >= 45) And (x <= 371) And (y >= -47) And (y <= -43)) Then
          y = -47
        End If
        If ((y <= -47) And (y >= -57) And (x <= 362)) Then
          y = -47
        End If
        If ((x >= 48) And (x <= 459) And (y <= -165) And (y >= -169)) Then
          y = -169
        End If
        ' This band has no x condition, so -174 acts as a ceiling-level platform across the screen
        ' for y between -184 and -174.
        If ((y <= -174) And (y >= -184)) Then
          y = -174
        End If
      Case 18
        ' Screens 18 to 20 have only a floor at 95, plus one short platform at -79 on screen 18.
        If y >= 95 Then
          y = 95
        End If
        If ((y >= -79) And (y <= -70) And (x <= 100)) Then
          y = -79
        End If
      Case 19
        If y >= 95 Then
          y = 95
        End If

      Case 20
        If y >= 95 Then
          y = 95
        End If
    End Select
    ' Like the other functions, the adjusted Short is returned as Object.
    Return y

  End Function
  ''' <summary>
  ''' Returns the name of the zone under x,y on screen numero: ESCALERA, FAROLILLO, ENERGIA, PINCHOS
  ''' or BARRA. Later matches overwrite earlier ones, and screens without a Case never assign
  ''' resultado. Several rectangles repeat the climbing zones in Suelo for the same screen.
  ''' </summary>
  Public Function Objetos(ByVal numero As Short, ByVal x As Short, ByVal y As Short)
    Dim resultado As String

    Select Case numero
      Case 1
        ' This has the same rectangle as Suelo's screen 1 climbing zone, written in mixed case
        ' here. UCase at the end makes it ESCALERA like the other screens.
        If ((x > 259) And (x < 309) And (y < 100) And (y > -66)) Then
          resultado = "Escalera"
        End If
        If ((x > 378) And (x < 405) And (y > 90) And (y < 95)) Then
          resultado = "Farolillo"
        End If
      Case 2
        If ((x > 259) And (x < 309) And (y < 100) And (y > -66)) Then
          resultado = "Escalera"
        End If
        If ((x > 378) And (x < 405) And (y > 90) And (y < 95)) Then
          resultado = "Farolillo"
        End If
      Case 3
        If ((x > 240) And (x < 290) And (y < 100) And (y > -66)) Then
          resultado = "ESCALERA"
        End If
      Case 4
        If ((x > 513) And (x < 551) And (y > -180)) Then
          resultado = "ENERGIA"
        End If
      Case 5
        ' This ENERGIA column has no y limit, so spike rules later in the case override it where
        ' they overlap. For example, x=280 with y=90 gives PINCHOS.
        If ((x >= 266) And (x <= 306)) Then
          resultado = "ENERGIA"
        End If
        If ((x >= 456) And (y >= -147) And (y <= 59) And (x <= 489)) Then
          resultado = "ESCALERA"
        End If
        If ((x >= 78) And (y >= -132) And (y <= 59) And (x <= 115)) Then
          resultado = "ESCALERA"
        End If
        If (y >= 82) And (x < 330) And (x > 244) Then
          resultado = "PINCHOS"
        End If

        If (y <= -15 And y >= -83) And (x < 361) And (x > 309) Then
          resultado = "PINCHOS"
        End If

        If (y <= -15 And y >= -83) And (x < 270) And (x > 209) Then
          resultado = "PINCHOS"
        End If

        If (y <= -142) And (x > 230) And (x < 360) Then
          resultado = "PINCHOS"
        End If
        If (y >= 58) And (x <= 188) And (x > 140) Then
          resultado = "PINCHOS"
        End If
      Case 7

        ' These ENERGIA columns line up with Suelo's screen 7 lift columns that subtract 6 per
        ' call.
        If ((x > 2) And (x < 48) And (y > -128)) Then
          resultado = "ENERGIA"
        End If
        If ((x > 246) And (x < 291) And (y >= -210)) Then
          resultado = "ENERGIA"
        End If
        If ((x > 303) And (x < 344) And (y >= -210)) Then
          resultado = "ENERGIA"
        End If
        If ((x > 543) And (x < 576) And (y > -128)) Then
          resultado = "ENERGIA"
        End If
        If (y > 4 And y < 70) And (x > 38) And (x < 74) Then
          resultado = "PINCHOS"
        End If

        If (y < -103) And (x > 92) And (x < 173) Then
          resultado = "PINCHOS"
        End If

        If (y >= -46 And y <= 8) And (x >= 76) And (x <= 126) Then
          resultado = "PINCHOS"
        End If

        If (y < -161) And (x >= 200) And (x <= 236) Then
          resultado = "PINCHOS"
        End If

        If (y < -161) And (x >= 343) And (x <= 373) Then
          resultado = "PINCHOS"
        End If
        ' This rule and the next take over the lift columns above y -210. The ENERGIA rules before
        ' them stop at -210, so at x=260, y=-215 gives PINCHOS.
        If ((x > 246) And (x < 291) And (y < -210)) Then
          resultado = "PINCHOS"
        End If
        If ((x > 303) And (x < 344) And (y < -210)) Then
          resultado = "PINCHOS"
        End If
        If (y >= -69 And y <= -5) And (x >= 214) And (x <= 255) Then
          resultado = "PINCHOS"
        End If

        If (y >= -69 And y <= -5) And (x >= 331) And (x <= 372) Then
          resultado = "PINCHOS"
        End If

        If (y >= 100) And (x >= 97) And (x <= 158) Then
          resultado = "PINCHOS"
        End If

        If (y >= 100) And (x >= 230) And (x <= 352) Then
          resultado = "PINCHOS"
        End If

        If (y >= 100) And (x >= 416) And (x <= 479) Then
          resultado = "PINCHOS"
        End If

        If (y >= 35) And (y <= 73) And (x >= 500) And (x <= 547) Then
          resultado = "PINCHOS"
        End If

      Case 8
        If ((x > 543) And (x < 576) And (y > -208)) Then
          resultado = "ENERGIA"
        End If
        If ((x > 368) And (x < 397) And (y >= -75) And (y <= 8)) Then
          resultado = "ENERGIA"
        End If
        If ((x > 415) And (x < 454) And (y >= -113) And (y <= 8)) Then
          resultado = "ENERGIA"
        End If
        If ((x > 20) And (x < 65) And (y >= -70) And (y <= 21)) Then
          resultado = "ENERGIA"
        End If
        If ((x > 76) And (x < 116) And (y >= -105) And (y <= 21)) Then
          resultado = "ENERGIA"
        End If
        If ((x > 124) And (x < 164) And (y >= -154) And (y <= 21)) Then
          resultado = "ENERGIA"
        End If
        ' This ESCALERA rectangle is the same as Suelo's screen 8 zone that raises y by 2.
        If ((x >= 470) And (x <= 503) And (y >= -163) And (y <= -14)) Then
          resultado = "ESCALERA"
        End If
        If (y >= -25 And y <= 14) And ((x >= 83) And (x <= 152)) Then
          resultado = "PINCHOS"
        End If

        If (y >= -61 And y <= 14) And x >= 107 And x <= 143 Then
          resultado = "PINCHOS"
        End If

        If (y >= -88 And y <= 14) And x >= 129 And x <= 165 Then
          resultado = "PINCHOS"
        End If

        If (y >= -90 And y <= -44) And x >= 129 And x <= 227 Then
          resultado = "PINCHOS"
        End If

        If (y >= -17 And y <= 25) And x >= 428 And x <= 468 Then
          resultado = "PINCHOS"
        End If

        If (y >= -90 And y <= -30) And x >= 504 And x <= 543 Then
          resultado = "PINCHOS"
        End If
      Case 9
        If ((x > 543) And (x < 576) And (y > -175)) Then
          resultado = "ENERGIA"
        End If
        If ((x >= 28) And (x <= 48) And (y <= 102) And (y >= -28)) Then
          resultado = "ESCALERA"
        End If
        If (y <= -150 And x >= 450) Then
          resultado = "PINCHOS"
        End If
      Case 10
        If ((x >= 38) And (x <= 74) And (y <= 102) And (y >= -61)) Then
          resultado = "ESCALERA"
        End If
        If ((x >= 462) And (x <= 496) And (y <= 102) And (y >= -61)) Then
          resultado = "ESCALERA"
        End If
        If (y >= 100 And x > 94 And x <= 420) Then
          resultado = "PINCHOS"
        End If
      Case 11
        If ((x >= 62) And (x <= 90) And (y <= 110) And (y >= -68)) Then
          resultado = "ESCALERA"
        End If
      Case 12
        If ((x >= 32) And (x <= 55) And (y <= 120)) Then
          resultado = "ESCALERA"
        End If
        ' These ladders share x and y ranges with Suelo's screen 12 pillar climbs, which lead up
        ' to the exits in Salidas.
        If ((x >= 138) And (x < 168) And (y <= 102) And (y >= 5)) Then
          resultado = "ESCALERA"
        End If

        If ((x >= 274) And (x < 314) And (y <= 102) And (y >= 5)) Then
          resultado = "ESCALERA"
        End If

        If ((x >= 426) And (x < 466) And (y <= 102) And (y >= 5)) Then
          resultado = "ESCALERA"
        End If

        If (y < -141 And x >= 30 And x <= 382) Then
          resultado = "PINCHOS"
        End If

        If (y > -106 And y < -16) And x >= 527 And x <= 554 Then
          resultado = "PINCHOS"
        End If

        If (y > 29 And y < 119) And x >= 535 Then
          resultado = "PINCHOS"
        End If

      Case 16
        If ((x >= 208) And (x <= 235) And (y >= 24) And (y <= 108)) Then
          resultado = "ESCALERA"
        End If
        If ((x >= 297) And (x <= 326) And (y <= 16) And (y >= -64)) Then
          resultado = "ESCALERA"
        End If
        If ((x >= 254) And (x <= 284) And (y <= -75) And (y >= -146)) Then
          resultado = "ESCALERA"
        End If
      Case 17
        If ((x >= 344) And (x <= 380) And (y >= 11) And (y <= 99)) Then
          resultado = "ESCALERA"
        End If
        If ((x >= -4) And (x <= 31) And (y <= -5) And (y >= -45)) Then
          resultado = "ESCALERA"
        End If
        If ((x >= -4) And (x <= 31) And (y >= -170) And (y <= -120)) Then
          resultado = "ESCALERA"
        End If
        If ((x >= 374) And (y <= -39) And (y >= -97) And (x <= 415)) Then
          resultado = "ESCALERA"
        End If
        If ((x >= 543) And (x <= 573) And (y >= -124) And (y <= 89)) Then
          resultado = "ESCALERA"
        End If
        ' BARRA zones sit at the -47 and -169 levels that Suelo snaps to on screen 17.
        If ((x >= 45) And (x <= 362) And (y >= -47) And (y <= -35)) Then
          resultado = "BARRA"
        End If
        If ((x >= 48) And (x <= 459) And (y <= -165) And (y >= -169)) Then
          resultado = "BARRA"
        End If
    End Select
    ' UCase folds the mixed-case labels from screens 1 and 2 into the same spelling as the rest.
    Return UCase(resultado)
  End Function

End Module
