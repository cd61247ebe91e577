''' <summary>
''' Builds the vertex list of a box-shaped container model centred on the origin. Its one routine
''' reallocates the caller's array and writes Container.Point values whose first, second and third
''' arguments come from Width, Height and Depth, mostly as multiples of five-percent steps of each.
''' The array holds nothing beyond the points, so a point is known only by its index, and each index
''' is always filled by the same formula whatever dimensions are passed. The module keeps no state,
''' so calls need no set order, and each call replaces the array the caller's variable held.
''' </summary>
Module ContainerPoints

#Region " loadPoints "

    ''' <summary>
    ''' Nothing is read from P's old contents. Width, Height and Depth are full extents, so each
    ''' pair of opposite faces lies at plus and minus half the value; Width 100 puts the two side
    ''' faces at -50 and 50. A zero dimension collapses that axis, and every step derived from it,
    ''' to 0.
    ''' </summary>
    Public Sub loadPoints(ByRef P() As Container.Point, ByVal Width As Single, ByVal Height As Single, ByVal Depth As Single)
        ' KU, KV and KW are one-twentieth of each extent and act as the grid step for most offsets
        ' below, so features keep their proportions as the box is resized. Width 100, Height 50
        ' and Depth 60 give KU 5, KV 2.5 and KW 3.
        Dim KU As Single = Width * 0.05
        Dim KV As Single = Height * 0.05
        Dim KW As Single = Depth * 0.05
        ' R and D both come from KU, so they follow Width only: R is 7% and D is 6% of Width. R is
        ' used as the inset along the first and third coordinates and D along the second, so with
        ' Width 100 the insets are 7 and 6 whatever Height and Depth are.
        Dim R As Single = KU * 1.4
        Dim D As Single = KU * 1.2
        ' ReDim without Preserve drops any array the caller passed and makes indices 0 through
        ' 431. Only the indices assigned below receive a point; the rest, including 0 and the run
        ' from 259 to 368, keep the element type's default value.
        ReDim P(431)
        'Block #1 (Outer Box)
        P(1) = New Container.Point(-Width / 2, -Height / 2, -Depth / 2)
        ' P(1) to P(4) go round the rim of the -Depth/2 face. They start at the corner where both
        ' other coordinates are negative and pass the +Height corners next, so consecutive indices
        ' are adjacent corners.
        P(2) = New Container.Point(-Width / 2, Height / 2, -Depth / 2)
        P(3) = New Container.Point(Width / 2, Height / 2, -Depth / 2)
        P(4) = New Container.Point(Width / 2, -Height / 2, -Depth / 2)

        ' P(5) to P(8) repeat the same corners in the same order on the +Depth/2 face, so P(n) and
        ' P(n + 4) are the two ends of an edge running along the depth axis.
        P(5) = New Container.Point(-Width / 2, -Height / 2, Depth / 2)
        P(6) = New Container.Point(-Width / 2, Height / 2, Depth / 2)
        P(7) = New Container.Point(Width / 2, Height / 2, Depth / 2)
        P(8) = New Container.Point(Width / 2, -Height / 2, Depth / 2)

        'Block #2 (Inner Box, D-Inset)
        P(9) = New Container.Point(-Width / 2, -Height / 2 + D, -Depth / 2)
        ' Each of the eight outer corners gets seven extra points that, together with that corner,
        ' are the eight vertices of a small R by D by R block tucked into it; here P(9) to P(15)
        ' go with P(1). With Width 100, Height 50 and Depth 60 (R 7, D 6), P(9) is (-50, -19, -30)
        ' and P(14) is (-43, -19, -23).
        P(10) = New Container.Point(-Width / 2 + R, -Height / 2 + D, -Depth / 2)
        P(11) = New Container.Point(-Width / 2 + R, -Height / 2, -Depth / 2)
        P(12) = New Container.Point(-Width / 2, -Height / 2, -Depth / 2 + R)
        P(13) = New Container.Point(-Width / 2, -Height / 2 + D, -Depth / 2 + R)
        P(14) = New Container.Point(-Width / 2 + R, -Height / 2 + D, -Depth / 2 + R)
        P(15) = New Container.Point(-Width / 2 + R, -Height / 2, -Depth / 2 + R)

        ' P(16) to P(22) are the block at P(2), the -Width, +Height front corner, with the D inset
        ' measured down from +Height/2 instead of up from -Height/2.
        P(16) = New Container.Point(-Width / 2, Height / 2 - D, -Depth / 2)
        P(17) = New Container.Point(-Width / 2 + R, Height / 2, -Depth / 2)
        P(18) = New Container.Point(-Width / 2 + R, Height / 2 - D, -Depth / 2)
        P(19) = New Container.Point(-Width / 2, Height / 2 - D, -Depth / 2 + R)
        P(20) = New Container.Point(-Width / 2, Height / 2, -Depth / 2 + R)
        P(21) = New Container.Point(-Width / 2 + R, Height / 2, -Depth / 2 + R)
        P(22) = New Container.Point(-Width / 2 + R, Height / 2 - D, -Depth / 2 + R)

        ' P(23) to P(29) form the block at P(3) and P(30) to P(36) the block at P(4); the first
        ' coordinate is now inset from +Width/2, so the R offsets are subtracted.
        P(23) = New Container.Point(Width / 2 - R, Height / 2 - D, -Depth / 2)
        P(24) = New Container.Point(Width / 2 - R, Height / 2, -Depth / 2)
        P(25) = New Container.Point(Width / 2, Height / 2 - D, -Depth / 2)
        P(26) = New Container.Point(Width / 2 - R, Height / 2 - D, -Depth / 2 + R)
        P(27) = New Container.Point(Width / 2 - R, Height / 2, -Depth / 2 + R)
        P(28) = New Container.Point(Width / 2, Height / 2, -Depth / 2 + R)
        P(29) = New Container.Point(Width / 2, Height / 2 - D, -Depth / 2 + R)

        P(30) = New Container.Point(Width / 2 - R, -Height / 2, -Depth / 2)
        P(31) = New Container.Point(Width / 2 - R, -Height / 2 + D, -Depth / 2)
        P(32) = New Container.Point(Width / 2, -Height / 2 + D, -Depth / 2)
        P(33) = New Container.Point(Width / 2 - R, -Height / 2, -Depth / 2 + R)
        P(34) = New Container.Point(Width / 2 - R, -Height / 2 + D, -Depth / 2 + R)
        P(35) = New Container.Point(Width / 2, -Height / 2 + D, -Depth / 2 + R)
        P(36) = New Container.Point(Width / 2, -Height / 2, -Depth / 2 + R)

        ' The back-corner blocks come in two runs: four points in the plane Depth/2 - R, then the
        ' three remaining ones on the +Depth/2 face, because the back corner itself is already
        ' P(5) to P(8). P(37) to P(43) belong to P(5), P(44) to P(50) to P(6), P(51) to P(57) to
        ' P(7) and P(58) to P(64) to P(8).
        P(37) = New Container.Point(-Width / 2, -Height / 2, Depth / 2 - R)
        P(38) = New Container.Point(-Width / 2, -Height / 2 + D, Depth / 2 - R)
        P(39) = New Container.Point(-Width / 2 + R, -Height / 2 + D, Depth / 2 - R)
        P(40) = New Container.Point(-Width / 2 + R, -Height / 2, Depth / 2 - R)

        P(41) = New Container.Point(-Width / 2, -Height / 2 + D, Depth / 2)
        P(42) = New Container.Point(-Width / 2 + R, -Height / 2 + D, Depth / 2)
        P(43) = New Container.Point(-Width / 2 + R, -Height / 2, Depth / 2)

        P(44) = New Container.Point(-Width / 2, Height / 2 - D, Depth / 2 - R)
        P(45) = New Container.Point(-Width / 2, Height / 2, Depth / 2 - R)
        P(46) = New Container.Point(-Width / 2 + R, Height / 2, Depth / 2 - R)
        P(47) = New Container.Point(-Width / 2 + R, Height / 2 - D, Depth / 2 - R)

        P(48) = New Container.Point(-Width / 2, Height / 2 - D, Depth / 2)
        P(49) = New Container.Point(-Width / 2 + R, Height / 2, Depth / 2)
        P(50) = New Container.Point(-Width / 2 + R, Height / 2 - D, Depth / 2)

        P(51) = New Container.Point(Width / 2 - R, Height / 2 - D, Depth / 2 - R)
        P(52) = New Container.Point(Width / 2 - R, Height / 2, Depth / 2 - R)
        P(53) = New Container.Point(Width / 2, Height / 2, Depth / 2 - R)
        P(54) = New Container.Point(Width / 2, Height / 2 - D, Depth / 2 - R)

        P(55) = New Container.Point(Width / 2 - R, Height / 2 - D, Depth / 2)
        P(56) = New Container.Point(Width / 2 - R, Height / 2, Depth / 2)
        P(57) = New Container.Point(Width / 2, Height / 2 - D, Depth / 2)

        P(58) = New Container.Point(Width / 2 - R, -Height / 2, Depth / 2 - R)
        P(59) = New Container.Point(Width / 2 - R, -Height / 2 + D, Depth / 2 - R)
        P(60) = New Container.Point(Width / 2, -Height / 2 + D, Depth / 2 - R)
        P(61) = New Container.Point(Width / 2, -Height / 2, Depth / 2 - R)


        P(62) = New Container.Point(Width / 2 - R, -Height / 2, Depth / 2)
        P(63) = New Container.Point(Width / 2 - R, -Height / 2 + D, Depth / 2)
        P(64) = New Container.Point(Width / 2, -Height / 2 + D, Depth / 2)

        ' P(65) to P(96) are eight rectangles on the front face, four along the -Width edge and
        ' four along the +Width edge, each 2 KU wide from the edge and 1 KV tall. On each edge,
        ' two sit 2.5 to 3.5 and 6.5 to 7.5 KV above the -Height edge, and two sit 7.5 to 8.5 and
        ' 2.5 to 3.5 KV below the +Height edge. With Height 50, P(65) is at -25 + 6.25 = -18.75.
        P(65) = New Container.Point(-Width / 2, -Height / 2 + KV * 2.5, -Depth / 2)
        P(66) = New Container.Point(-Width / 2, -Height / 2 + KV * 3.5, -Depth / 2)
        P(67) = New Container.Point(-Width / 2 + KU * 2, -Height / 2 + KV * 3.5, -Depth / 2)
        P(68) = New Container.Point(-Width / 2 + KU * 2, -Height / 2 + KV * 2.5, -Depth / 2)

        P(69) = New Container.Point(-Width / 2, -Height / 2 + KV * 6.5, -Depth / 2)
        P(70) = New Container.Point(-Width / 2, -Height / 2 + KV * 7.5, -Depth / 2)
        P(71) = New Container.Point(-Width / 2 + KU * 2, -Height / 2 + KV * 7.5, -Depth / 2)
        P(72) = New Container.Point(-Width / 2 + KU * 2, -Height / 2 + KV * 6.5, -Depth / 2)

        P(73) = New Container.Point(-Width / 2, Height / 2 - KV * 8.5, -Depth / 2)
        P(74) = New Container.Point(-Width / 2, Height / 2 - KV * 7.5, -Depth / 2)
        P(75) = New Container.Point(-Width / 2 + KU * 2, Height / 2 - KV * 7.5, -Depth / 2)
        P(76) = New Container.Point(-Width / 2 + KU * 2, Height / 2 - KV * 8.5, -Depth / 2)

        P(77) = New Container.Point(-Width / 2, Height / 2 - KV * 3.5, -Depth / 2)
        P(78) = New Container.Point(-Width / 2, Height / 2 - KV * 2.5, -Depth / 2)
        P(79) = New Container.Point(-Width / 2 + KU * 2, Height / 2 - KV * 2.5, -Depth / 2)
        P(80) = New Container.Point(-Width / 2 + KU * 2, Height / 2 - KV * 3.5, -Depth / 2)

        P(81) = New Container.Point(Width / 2, -Height / 2 + KV * 2.5, -Depth / 2)
        P(82) = New Container.Point(Width / 2, -Height / 2 + KV * 3.5, -Depth / 2)
        P(83) = New Container.Point(Width / 2 - KU * 2, -Height / 2 + KV * 3.5, -Depth / 2)
        P(84) = New Container.Point(Width / 2 - KU * 2, -Height / 2 + KV * 2.5, -Depth / 2)

        P(85) = New Container.Point(Width / 2, -Height / 2 + KV * 6.5, -Depth / 2)
        P(86) = New Container.Point(Width / 2, -Height / 2 + KV * 7.5, -Depth / 2)
        P(87) = New Container.Point(Width / 2 - KU * 2, -Height / 2 + KV * 7.5, -Depth / 2)
        P(88) = New Container.Point(Width / 2 - KU * 2, -Height / 2 + KV * 6.5, -Depth / 2)

        P(89) = New Container.Point(Width / 2, Height / 2 - KV * 8.5, -Depth / 2)
        P(90) = New Container.Point(Width / 2, Height / 2 - KV * 7.5, -Depth / 2)
        P(91) = New Container.Point(Width / 2 - KU * 2, Height / 2 - KV * 7.5, -Depth / 2)
        P(92) = New Container.Point(Width / 2 - KU * 2, Height / 2 - KV * 8.5, -Depth / 2)

        P(93) = New Container.Point(Width / 2, Height / 2 - KV * 2.5, -Depth / 2)
        P(94) = New Container.Point(Width / 2, Height / 2 - KV * 3.5, -Depth / 2)
        P(95) = New Container.Point(Width / 2 - KU * 2, Height / 2 - KV * 3.5, -Depth / 2)
        P(96) = New Container.Point(Width / 2 - KU * 2, Height / 2 - KV * 2.5, -Depth / 2)

        ' P(97) to P(112) are four tapered pads near the -Height edge of the front face, placed
        ' symmetrically about first coordinate 0. Each is 0.8 KU wide at 0.7 KV from the edge and
        ' widens by 0.2 KU on each side to 1.2 KU at 2.7 KV. The first pad, for example, runs from
        ' -6 to -5.2 KU at the edge and from -6.2 to -5 KU further in.
        P(97) = New Container.Point(-KU * 6, -Height / 2 + KV * 0.7, -Depth / 2)
        P(98) = New Container.Point(-KU * 6.2, -Height / 2 + KV * 2.7, -Depth / 2)
        P(99) = New Container.Point(-KU * 5, -Height / 2 + KV * 2.7, -Depth / 2)
        P(100) = New Container.Point(-KU * 5.2, -Height / 2 + KV * 0.7, -Depth / 2)

        P(101) = New Container.Point(-KU * 2.8, -Height / 2 + KV * 0.7, -Depth / 2)
        P(102) = New Container.Point(-KU * 3, -Height / 2 + KV * 2.7, -Depth / 2)
        P(103) = New Container.Point(-KU * 1.8, -Height / 2 + KV * 2.7, -Depth / 2)
        P(104) = New Container.Point(-KU * 2, -Height / 2 + KV * 0.7, -Depth / 2)

        P(105) = New Container.Point(KU * 2, -Height / 2 + KV * 0.7, -Depth / 2)
        P(106) = New Container.Point(KU * 1.8, -Height / 2 + KV * 2.7, -Depth / 2)
        P(107) = New Container.Point(KU * 3, -Height / 2 + KV * 2.7, -Depth / 2)
        P(108) = New Container.Point(KU * 2.8, -Height / 2 + KV * 0.7, -Depth / 2)

        P(109) = New Container.Point(KU * 5.2, -Height / 2 + KV * 0.7, -Depth / 2)
        P(110) = New Container.Point(KU * 5, -Height / 2 + KV * 2.7, -Depth / 2)
        P(111) = New Container.Point(KU * 6.2, -Height / 2 + KV * 2.7, -Depth / 2)
        P(112) = New Container.Point(KU * 6, -Height / 2 + KV * 0.7, -Depth / 2)

        ' P(113) to P(128) repeat the same four pads with the second coordinate mirrored, measured
        ' down from the +Height edge.
        P(113) = New Container.Point(-KU * 6, Height / 2 - KV * 0.7, -Depth / 2)
        P(114) = New Container.Point(-KU * 6.2, Height / 2 - KV * 2.7, -Depth / 2)
        P(115) = New Container.Point(-KU * 5, Height / 2 - KV * 2.7, -Depth / 2)
        P(116) = New Container.Point(-KU * 5.2, Height / 2 - KV * 0.7, -Depth / 2)

        P(117) = New Container.Point(-KU * 2.8, Height / 2 - KV * 0.7, -Depth / 2)
        P(118) = New Container.Point(-KU * 3, Height / 2 - KV * 2.7, -Depth / 2)
        P(119) = New Container.Point(-KU * 1.8, Height / 2 - KV * 2.7, -Depth / 2)
        P(120) = New Container.Point(-KU * 2, Height / 2 - KV * 0.7, -Depth / 2)

        P(121) = New Container.Point(KU * 2, Height / 2 - KV * 0.7, -Depth / 2)
        P(122) = New Container.Point(KU * 1.8, Height / 2 - KV * 2.7, -Depth / 2)
        P(123) = New Container.Point(KU * 3, Height / 2 - KV * 2.7, -Depth / 2)
        P(124) = New Container.Point(KU * 2.8, Height / 2 - KV * 0.7, -Depth / 2)

        P(125) = New Container.Point(KU * 5.2, Height / 2 - KV * 0.7, -Depth / 2)
        P(126) = New Container.Point(KU * 5, Height / 2 - KV * 2.7, -Depth / 2)
        P(127) = New Container.Point(KU * 6.2, Height / 2 - KV * 2.7, -Depth / 2)
        P(128) = New Container.Point(KU * 6, Height / 2 - KV * 0.7, -Depth / 2)

        '/* Front side, top */ 
        P(129) = New Container.Point(-KU * 5.2, -Height / 2 + KV * 2.7, -Depth / 2)
        ' P(129) to P(144) are four upright strips. Each matches the narrow edge of one pad pair
        ' and is centred on it, running from 2.7 KV above the -Height edge to 2.7 KV below the
        ' +Height edge, so it joins the inner ends of the lower and upper pads. With Height 50 the
        ' strips run from -18.25 to 18.25.
        P(130) = New Container.Point(-KU * 5.2, Height / 2 - KV * 2.7, -Depth / 2)
        P(131) = New Container.Point(-KU * 6, Height / 2 - KV * 2.7, -Depth / 2)
        P(132) = New Container.Point(-KU * 6, -Height / 2 + KV * 2.7, -Depth / 2)

        P(133) = New Container.Point(-KU * 2, -Height / 2 + KV * 2.7, -Depth / 2)
        P(134) = New Container.Point(-KU * 2, Height / 2 - KV * 2.7, -Depth / 2)
        P(135) = New Container.Point(-KU * 2.8, Height / 2 - KV * 2.7, -Depth / 2)
        P(136) = New Container.Point(-KU * 2.8, -Height / 2 + KV * 2.7, -Depth / 2)

        P(137) = New Container.Point(KU * 2, -Height / 2 + KV * 2.7, -Depth / 2)
        P(138) = New Container.Point(KU * 2, Height / 2 - KV * 2.7, -Depth / 2)
        P(139) = New Container.Point(KU * 2.8, Height / 2 - KV * 2.7, -Depth / 2)
        P(140) = New Container.Point(KU * 2.8, -Height / 2 + KV * 2.7, -Depth / 2)

        P(141) = New Container.Point(KU * 5.2, -Height / 2 + KV * 2.7, -Depth / 2)
        P(142) = New Container.Point(KU * 5.2, Height / 2 - KV * 2.7, -Depth / 2)
        P(143) = New Container.Point(KU * 6, Height / 2 - KV * 2.7, -Depth / 2)
        P(144) = New Container.Point(KU * 6, -Height / 2 + KV * 2.7, -Depth / 2)

        P(145) = New Container.Point(-KU * 8.2, Height / 2 - KV * 5.8, -Depth / 2)
        P(146) = New Container.Point(-KU * 8.2, Height / 2 - KV * 5.2, -Depth / 2)
        P(147) = New Container.Point(-KU * 5.2, Height / 2 - KV * 4.8, -Depth / 2)
        P(148) = New Container.Point(-KU * 5.2, Height / 2 - KV * 6.2, -Depth / 2)

        P(149) = New Container.Point(-KU * 5, Height / 2 - KV * 5.8, -Depth / 2)
        P(150) = New Container.Point(-KU * 5, Height / 2 - KV * 5.2, -Depth / 2)
        P(151) = New Container.Point(-KU * 2, Height / 2 - KV * 4.8, -Depth / 2)
        P(152) = New Container.Point(-KU * 2, Height / 2 - KV * 6.2, -Depth / 2)

        P(153) = New Container.Point(KU * 2, Height / 2 - KV * 6.2, -Depth / 2)
        P(154) = New Container.Point(KU * 2, Height / 2 - KV * 4.8, -Depth / 2)
        P(155) = New Container.Point(KU * 5, Height / 2 - KV * 5.2, -Depth / 2)
        P(156) = New Container.Point(KU * 5, Height / 2 - KV * 5.8, -Depth / 2)
        P(157) = New Container.Point(KU * 5.2, Height / 2 - KV * 6.2, -Depth / 2)
        P(158) = New Container.Point(KU * 5.2, Height / 2 - KV * 4.8, -Depth / 2)

        P(159) = New Container.Point(KU * 8.2, Height / 2 - KV * 5.2, -Depth / 2)
        P(160) = New Container.Point(KU * 8.2, Height / 2 - KV * 5.8, -Depth / 2)
        ' P(161) to P(176) are four upright bars 0.8 KU wide, running from 4.2 to 7.2 KV below the
        ' +Height edge, one crossing each tapered bar: at -7.6 to -6.8, -4.4 to -3.6, 3.6 to 4.4
        ' and 6.8 to 7.6 KU.
        P(161) = New Container.Point(-KU * 7.6, Height / 2 - KV * 7.2, -Depth / 2)
        P(162) = New Container.Point(-KU * 7.6, Height / 2 - KV * 4.2, -Depth / 2)

        P(163) = New Container.Point(-KU * 6.8, Height / 2 - KV * 4.2, -Depth / 2)
        P(164) = New Container.Point(-KU * 6.8, Height / 2 - KV * 7.2, -Depth / 2)
        P(165) = New Container.Point(-KU * 4.4, Height / 2 - KV * 7.2, -Depth / 2)
        P(166) = New Container.Point(-KU * 4.4, Height / 2 - KV * 4.2, -Depth / 2)

        P(167) = New Container.Point(-KU * 3.6, Height / 2 - KV * 4.2, -Depth / 2)
        P(168) = New Container.Point(-KU * 3.6, Height / 2 - KV * 7.2, -Depth / 2)
        P(169) = New Container.Point(KU * 4.4, Height / 2 - KV * 7.2, -Depth / 2)
        P(170) = New Container.Point(KU * 4.4, Height / 2 - KV * 4.2, -Depth / 2)

        P(171) = New Container.Point(KU * 3.6, Height / 2 - KV * 4.2, -Depth / 2)
        P(172) = New Container.Point(KU * 3.6, Height / 2 - KV * 7.2, -Depth / 2)
        P(173) = New Container.Point(KU * 7.6, Height / 2 - KV * 7.2, -Depth / 2)
        P(174) = New Container.Point(KU * 7.6, Height / 2 - KV * 4.2, -Depth / 2)

        P(175) = New Container.Point(KU * 6.8, Height / 2 - KV * 4.2, -Depth / 2)
        P(176) = New Container.Point(KU * 6.8, Height / 2 - KV * 7.2, -Depth / 2)

        'EG Trip 1 Points/*Center mass
        P(177) = New Container.Point(-KU * 0.8, -KV * 0.5, -Depth / 2)
        ' P(177) to P(180) are a small rectangle centred on the middle of the front face, 1.6 KU
        ' wide and 1 KV tall; with Width 100 and Height 50 it spans -4 to 4 by -1.25 to 1.25.
        P(178) = New Container.Point(-KU * 0.8, KV * 0.5, -Depth / 2)
        P(179) = New Container.Point(KU * 0.8, KV * 0.5, -Depth / 2)
        P(180) = New Container.Point(KU * 0.8, -KV * 0.5, -Depth / 2)

        'EG Trip 2 Points

        P(181) = New Container.Point(0, -Height / 2 + D, -Depth / 2)
        ' P(181) and P(182) lie on the front face's vertical centre line at the heights of the
        ' corner-block insets, so the segment between them is Height - 2D long, e.g. 50 - 12 = 38
        ' for Width 100 and Height 50.
        P(182) = New Container.Point(0, Height / 2 - D, -Depth / 2)

        'EG Trip 3 Points
        P(183) = New Container.Point(-Width / 2 + R, -Height / 2 + D, -Depth / 2 - KU * 10)
        ' P(183) to P(186) sit in front of the box, KU * 10 = Width / 2 beyond the front face.
        ' They reuse the first two coordinates of the inner corner-block points P(10), P(18),
        ' P(31) and P(23), so they carry that inset rectangle forward. With Width 100 and Depth 60
        ' their third coordinate is -30 - 50 = -80.
        P(184) = New Container.Point(-Width / 2 + R, Height / 2 - D, -Depth / 2 - KU * 10)
        P(185) = New Container.Point(Width / 2 - R, -Height / 2 + D, -Depth / 2 - KU * 10)
        P(186) = New Container.Point(Width / 2 - R, Height / 2 - D, -Depth / 2 - KU * 10)

        ' P(187) to P(194) are two rectangles standing in the planes -Width/2 + R and Width/2 - R,
        ' one further D inside the carried-forward rectangle at top and bottom. They run from 1.5
        ' KU to 8.5 KU in front of the face, so they stay clear of both the face and the plane of
        ' P(183) to P(186). Width 100 gives 7.5 to 42.5 in front of the face.
        P(187) = New Container.Point(-Width / 2 + R, -Height / 2 + D * 2, -Depth / 2 - KU * 8.5)
        P(188) = New Container.Point(-Width / 2 + R, Height / 2 - D * 2, -Depth / 2 - KU * 8.5)
        P(189) = New Container.Point(-Width / 2 + R, Height / 2 - D * 2, -Depth / 2 - KU * 1.5)
        P(190) = New Container.Point(-Width / 2 + R, -Height / 2 + D * 2, -Depth / 2 - KU * 1.5)

        P(191) = New Container.Point(Width / 2 - R, -Height / 2 + D * 2, -Depth / 2 - KU * 8.5)
        P(192) = New Container.Point(Width / 2 - R, Height / 2 - D * 2, -Depth / 2 - KU * 8.5)
        P(193) = New Container.Point(Width / 2 - R, Height / 2 - D * 2, -Depth / 2 - KU * 1.5)
        P(194) = New Container.Point(Width / 2 - R, -Height / 2 + D * 2, -Depth / 2 - KU * 1.5)


        'Block #3 (U Inset)
        P(195) = New Container.Point(KU * 3.5, -Height / 2 + KV * 3.5, -Depth / 2)
        ' P(195) to P(198) are a 4 KU by 3.5 KV rectangle on the front face, from 3.5 to 7.5 KU on
        ' the +Width side and from 3.5 to 7 KV above the -Height edge.
        P(196) = New Container.Point(KU * 3.5, -Height / 2 + KV * 7, -Depth / 2)
        P(197) = New Container.Point(KU * 7.5, -Height / 2 + KV * 7, -Depth / 2)
        P(198) = New Container.Point(KU * 7.5, -Height / 2 + KV * 3.5, -Depth / 2)

        ' P(199) to P(214) are four small rectangles on the +Width side face. Two are 1.5 KV tall
        ' near the -Height edge, 1.4 to 2.2 KW in from the front and back faces. Two are 0.8 KV
        ' tall, within 0.2 to 1 KV of the +Height edge and 3.5 to 4.5 KW in from front and back.
        ' The back pair uses the same offsets measured from +Depth/2, and each quad lists its
        ' depth values in increasing order.
        P(199) = New Container.Point(Width / 2, -Height / 2 + KV * 2, -Depth / 2 + KW * 1.4)
        P(200) = New Container.Point(Width / 2, -Height / 2 + KV * 3.5, -Depth / 2 + KW * 1.4)
        P(201) = New Container.Point(Width / 2, -Height / 2 + KV * 3.5, -Depth / 2 + KW * 2.2)
        P(202) = New Container.Point(Width / 2, -Height / 2 + KV * 2, -Depth / 2 + KW * 2.2)

        P(203) = New Container.Point(Width / 2, -Height / 2 + KV * 2, Depth / 2 - KW * 2.2)
        P(204) = New Container.Point(Width / 2, -Height / 2 + KV * 3.5, Depth / 2 - KW * 2.2)
        P(205) = New Container.Point(Width / 2, -Height / 2 + KV * 3.5, Depth / 2 - KW * 1.4)
        P(206) = New Container.Point(Width / 2, -Height / 2 + KV * 2, Depth / 2 - KW * 1.4)

        P(207) = New Container.Point(Width / 2, Height / 2 - KV * 1, -Depth / 2 + KW * 3.5)
        P(208) = New Container.Point(Width / 2, Height / 2 - KV * 0.2, -Depth / 2 + KW * 3.5)
        P(209) = New Container.Point(Width / 2, Height / 2 - KV * 0.2, -Depth / 2 + KW * 4.5)
        P(210) = New Container.Point(Width / 2, Height / 2 - KV * 1, -Depth / 2 + KW * 4.5)

        P(211) = New Container.Point(Width / 2, Height / 2 - KV * 1, Depth / 2 - KW * 4.5)
        P(212) = New Container.Point(Width / 2, Height / 2 - KV * 0.2, Depth / 2 - KW * 4.5)
        P(213) = New Container.Point(Width / 2, Height / 2 - KV * 0.2, Depth / 2 - KW * 3.5)
        P(214) = New Container.Point(Width / 2, Height / 2 - KV * 1, Depth / 2 - KW * 3.5)

        ' P(215) to P(230) are the same sixteen points with the first coordinate negated and in
        ' the same order, so P(n + 16) is the -Width counterpart of P(n) for n from 199 to 214.
        P(215) = New Container.Point(-Width / 2, -Height / 2 + KV * 2, -Depth / 2 + KW * 1.4)
        P(216) = New Container.Point(-Width / 2, -Height / 2 + KV * 3.5, -Depth / 2 + KW * 1.4)
        P(217) = New Container.Point(-Width / 2, -Height / 2 + KV * 3.5, -Depth / 2 + KW * 2.2)
        P(218) = New Container.Point(-Width / 2, -Height / 2 + KV * 2, -Depth / 2 + KW * 2.2)

        P(219) = New Container.Point(-Width / 2, -Height / 2 + KV * 2, Depth / 2 - KW * 2.2)
        P(220) = New Container.Point(-Width / 2, -Height / 2 + KV * 3.5, Depth / 2 - KW * 2.2)
        P(221) = New Container.Point(-Width / 2, -Height / 2 + KV * 3.5, Depth / 2 - KW * 1.4)
        P(222) = New Container.Point(-Width / 2, -Height / 2 + KV * 2, Depth / 2 - KW * 1.4)

        P(223) = New Container.Point(-Width / 2, Height / 2 - KV * 1, -Depth / 2 + KW * 3.5)
        P(224) = New Container.Point(-Width / 2, Height / 2 - KV * 0.2, -Depth / 2 + KW * 3.5)
        P(225) = New Container.Point(-Width / 2, Height / 2 - KV * 0.2, -Depth / 2 + KW * 4.5)
        P(226) = New Container.Point(-Width / 2, Height / 2 - KV * 1, -Depth / 2 + KW * 4.5)

        P(227) = New Container.Point(-Width / 2, Height / 2 - KV * 1, Depth / 2 - KW * 4.5)
        P(228) = New Container.Point(-Width / 2, Height / 2 - KV * 0.2, Depth / 2 - KW * 4.5)
        P(229) = New Container.Point(-Width / 2, Height / 2 - KV * 0.2, Depth / 2 - KW * 3.5)
        P(230) = New Container.Point(-Width / 2, Height / 2 - KV * 1, Depth / 2 - KW * 3.5)

        'Bottom Skeleton
        P(231) = New Container.Point(KU * 5, Height / 2, Depth / 2 - R)
        ' P(231) to P(238) are two slanted quads on the +Height face, between 4 and 5 KU either
        ' side of the centre. Each starts at the R inset from the back face and reaches 7 KW from
        ' it on the outer edge and 6.5 KW on the inner edge. Because R follows Width and KW
        ' follows Depth, their length changes with the ratio of the two.
        P(232) = New Container.Point(KU * 5, Height / 2, Depth / 2 - KW * 7)
        P(233) = New Container.Point(KU * 4, Height / 2, Depth / 2 - KW * 6.5)
        P(234) = New Container.Point(KU * 4, Height / 2, Depth / 2 - R)

        P(235) = New Container.Point(-KU * 4, Height / 2, Depth / 2 - R)
        P(236) = New Container.Point(-KU * 4, Height / 2, Depth / 2 - KW * 6.5)
        P(237) = New Container.Point(-KU * 5, Height / 2, Depth / 2 - KW * 7)
        P(238) = New Container.Point(-KU * 5, Height / 2, Depth / 2 - R)

        ' P(239) to P(250) are squares of side KU * 2.8 on the -Height face, one at each corner of
        ' that face, completed by P(1), P(4), P(5) and P(8). Since R is KU * 1.4, the side is
        ' exactly 2R, e.g. 14 for Width 100.
        P(239) = New Container.Point(-Width / 2, -Height / 2, -Depth / 2 + KU * 2.8)
        P(240) = New Container.Point(-Width / 2 + KU * 2.8, -Height / 2, -Depth / 2 + KU * 2.8)
        P(241) = New Container.Point(-Width / 2 + KU * 2.8, -Height / 2, -Depth / 2)

        P(242) = New Container.Point(Width / 2, -Height / 2, -Depth / 2 + KU * 2.8)
        P(243) = New Container.Point(Width / 2 - KU * 2.8, -Height / 2, -Depth / 2 + KU * 2.8)
        P(244) = New Container.Point(Width / 2 - KU * 2.8, -Height / 2, -Depth / 2)

        ' The back squares are listed as one run: P(245) to P(247) go with P(5), and P(248) to
        ' P(250) go with P(8).
        P(245) = New Container.Point(-Width / 2, -Height / 2, Depth / 2 - KU * 2.8)
        P(246) = New Container.Point(-Width / 2 + KU * 2.8, -Height / 2, Depth / 2 - KU * 2.8)
        P(247) = New Container.Point(-Width / 2 + KU * 2.8, -Height / 2, Depth / 2)
        P(248) = New Container.Point(Width / 2, -Height / 2, Depth / 2 - KU * 2.8)
        P(249) = New Container.Point(Width / 2 - KU * 2.8, -Height / 2, Depth / 2 - KU * 2.8)
        P(250) = New Container.Point(Width / 2 - KU * 2.8, -Height / 2, Depth / 2)

        'Box brick support points
        P(251) = New Container.Point(-Width / 2 + R, -Height / 2, -Depth / 2 + KU * 2.5)
        ' P(251) to P(254) are single points on the -Height face, at the R inset from the side
        ' faces and 2.5 KU from the front or back face, which places each one inside its 2.8 KU
        ' corner square.
        P(252) = New Container.Point(Width / 2 - R, -Height / 2, -Depth / 2 + KU * 2.5)
        P(253) = New Container.Point(-Width / 2 + R, -Height / 2, Depth / 2 - KU * 2.5)
        P(254) = New Container.Point(Width / 2 - R, -Height / 2, Depth / 2 - KU * 2.5)

        ' P(255) and P(256) sit on the two side faces, at the D inset below +Height/2 and R * 2.6
        ' = 3.64 KU behind the front face, e.g. 18.2 for Width 100.
        P(255) = New Container.Point(-Width / 2, Height / 2 - D, -Depth / 2 + R * 2.6)
        P(256) = New Container.Point(Width / 2, Height / 2 - D, -Depth / 2 + R * 2.6)
        ' P(257) and P(258) lie on the +Height face at the R inset from the side faces, at the
        ' same depth as the slanted quads' outer ends, P(232) and P(237).
        P(257) = New Container.Point(Width / 2 - R, Height / 2, Depth / 2 - KW * 7)
        P(258) = New Container.Point(-Width / 2 + R, Height / 2, Depth / 2 - KW * 7)

        '' symbol times start

        P(369) = New Container.Point(0, -KV * 8.5, -Depth / 2 + KW)
        ' P(369) to P(384) form a closed ring of sixteen points one KW behind the front face,
        ' starting on the -Height side and passing the -Width side before the +Height side.
        ' Counting the first coordinate in KU and the second in KV, each point lies about 8.5
        ' steps from the centre: (6, 6) gives the square root of 72, about 8.49, and (8, 3) gives
        ' the square root of 73, about 8.54. The ring therefore approximates an ellipse with
        ' half-axes 8.5 KU and 8.5 KV.
        P(370) = New Container.Point(-KU * 3, -KV * 8, -Depth / 2 + KW)
        P(371) = New Container.Point(-KU * 6, -KV * 6, -Depth / 2 + KW)
        P(372) = New Container.Point(-KU * 8, -KV * 3, -Depth / 2 + KW)

        P(373) = New Container.Point(-KU * 8.5, 0, -Depth / 2 + KW)
        P(374) = New Container.Point(-KU * 8, KV * 3, -Depth / 2 + KW)
        P(375) = New Container.Point(-KU * 6, KV * 6, -Depth / 2 + KW)
        P(376) = New Container.Point(-KU * 3, KV * 8, -Depth / 2 + KW)

        P(377) = New Container.Point(0, KV * 8.5, -Depth / 2 + KW)
        P(378) = New Container.Point(KU * 3, KV * 8, -Depth / 2 + KW)
        P(379) = New Container.Point(KU * 6, KV * 6, -Depth / 2 + KW)
        P(380) = New Container.Point(KU * 8, KV * 3, -Depth / 2 + KW)

        P(381) = New Container.Point(KU * 8.5, 0, -Depth / 2 + KW)
        P(382) = New Container.Point(KU * 8, -KV * 3, -Depth / 2 + KW)
        P(383) = New Container.Point(KU * 6, -KV * 6, -Depth / 2 + KW)
        P(384) = New Container.Point(KU * 3, -KV * 8, -Depth / 2 + KW)

        ' P(385) to P(400) repeat the ring in the same order one KW in front of the back face, so
        ' P(n + 16) is the back counterpart of P(n).
        P(385) = New Container.Point(0, -KV * 8.5, Depth / 2 - KW)
        P(386) = New Container.Point(-KU * 3, -KV * 8, Depth / 2 - KW)
        P(387) = New Container.Point(-KU * 6, -KV * 6, Depth / 2 - KW)
        P(388) = New Container.Point(-KU * 8, -KV * 3, Depth / 2 - KW)

        P(389) = New Container.Point(-KU * 8.5, 0, Depth / 2 - KW)
        P(390) = New Container.Point(-KU * 8, KV * 3, Depth / 2 - KW)
        P(391) = New Container.Point(-KU * 6, KV * 6, Depth / 2 - KW)
        P(392) = New Container.Point(-KU * 3, KV * 8, Depth / 2 - KW)

        P(393) = New Container.Point(0, KV * 8.5, Depth / 2 - KW)
        P(394) = New Container.Point(KU * 3, KV * 8, Depth / 2 - KW)
        P(395) = New Container.Point(KU * 6, KV * 6, Depth / 2 - KW)
        P(396) = New Container.Point(KU * 8, KV * 3, Depth / 2 - KW)

        P(397) = New Container.Point(KU * 8.5, 0, Depth / 2 - KW)
        P(398) = New Container.Point(KU * 8, -KV * 3, Depth / 2 - KW)
        P(399) = New Container.Point(KU * 6, -KV * 6, Depth / 2 - KW)
        'right dots bottom to top
        P(400) = New Container.Point(KU * 3, -KV * 8, Depth / 2 - KW)

        ' P(401) and P(402) are on the centre line of the rings, halfway between each ring's plane
        ' and its face, 0.5 KW in.
        P(401) = New Container.Point(0, 0, -Depth / 2 + KW * 0.5)
        P(402) = New Container.Point(0, 0, Depth / 2 - KW * 0.5)

        ' P(403) to P(414) are three thin rectangles on the front face, each 2.5 KU wide (from 6
        ' to 8.5 KU) and 0.5 KV tall, at -4 to -3.5, 0 to 0.5 and 3.5 to 4 KV.
        P(403) = New Container.Point(KU * 6, -KV * 4, -Depth / 2)
        P(404) = New Container.Point(KU * 6, -KV * 3.5, -Depth / 2)
        P(405) = New Container.Point(KU * 8.5, -KV * 3.5, -Depth / 2)
        P(406) = New Container.Point(KU * 8.5, -KV * 4, -Depth / 2)

        P(407) = New Container.Point(KU * 6, KV * 0, -Depth / 2)
        P(408) = New Container.Point(KU * 6, KV * 0.5, -Depth / 2)
        P(409) = New Container.Point(KU * 8.5, KV * 0.5, -Depth / 2)
        P(410) = New Container.Point(KU * 8.5, KV * 0, -Depth / 2)

        P(411) = New Container.Point(KU * 6, KV * 4, -Depth / 2)
        P(412) = New Container.Point(KU * 6, KV * 3.5, -Depth / 2)
        P(413) = New Container.Point(KU * 8.5, KV * 3.5, -Depth / 2)
        P(414) = New Container.Point(KU * 8.5, KV * 4, -Depth / 2)


        ' P(415) to P(422) are four vertical segments on the +Width face, from 2.5 KV above the
        ' -Height edge up to height 0, at depths -Depth/2 + 3 KW, -2.5 KW, 2.5 KW and Depth/2 - 3
        ' KW. Their ends alternate between low and high, so taking the indices in order traces one
        ' continuous zigzag. With Height 50 and Depth 60 the segments run from -18.75 to 0 at
        ' depths -21, -7.5, 7.5 and 21.
        P(415) = New Container.Point(Width / 2, -Height / 2 + KV * 2.5, -Depth / 2 + KW * 3)
        P(416) = New Container.Point(Width / 2, 0, -Depth / 2 + KW * 3)

        P(417) = New Container.Point(Width / 2, 0, -KW * 2.5)
        P(418) = New Container.Point(Width / 2, -Height / 2 + KV * 2.5, -KW * 2.5)

        P(419) = New Container.Point(Width / 2, -Height / 2 + KV * 2.5, KW * 2.5)
        P(420) = New Container.Point(Width / 2, 0, KW * 2.5)

        P(421) = New Container.Point(Width / 2, 0, Depth / 2 - KW * 3)
        P(422) = New Container.Point(Width / 2, -Height / 2 + KV * 2.5, Depth / 2 - KW * 3)

        ' P(423) to P(430) repeat the same zigzag on the -Width face in the same order.
        P(423) = New Container.Point(-Width / 2, -Height / 2 + KV * 2.5, -Depth / 2 + KW * 3)
        P(424) = New Container.Point(-Width / 2, 0, -Depth / 2 + KW * 3)

        P(425) = New Container.Point(-Width / 2, 0, -KW * 2.5)
        P(426) = New Container.Point(-Width / 2, -Height / 2 + KV * 2.5, -KW * 2.5)

        P(427) = New Container.Point(-Width / 2, -Height / 2 + KV * 2.5, KW * 2.5)
        P(428) = New Container.Point(-Width / 2, 0, KW * 2.5)

        P(429) = New Container.Point(-Width / 2, 0, Depth / 2 - KW * 3)
        P(430) = New Container.Point(-Width / 2, -Height / 2 + KV * 2.5, Depth / 2 - KW * 3)

    End Sub

#End Region

End Module
