20                             (RATE SENSITIVITY 1/m)
0.7                             alfa parameter in interaction equation
0                          type of hardening: 0: no hard., 1: Bronkhorst hard.  2: cell hardening
1 0 0
0 1 0
0 0 1
1                             ! 1: constant strain path given here below, 2: varying strain path from input file velgrad.dat
0.001                             ! strain increment in the maximum velgrad component for constant strain path
12                             ! number of increments in constant strain path
0 1 0
0 0 0
0 0 0
0                           crystal symmetry 0:cubic,1:hexagonal,2:orthorombic  (ihcp) 
0     !enter 0 texture simulation, enter 1 for pi-plane yield surface, enter 2 for lankford coefficient
2     1:taylor model, 2:self consistent model
165  180   2.25     Bronkhorst hardening parameters (TAUSAT,h0,ap) 
0     0: cluster effects are not considered, 1: considered 
300                             this is an sc iteration parameter (mu) change only in case there is no convergence
0     shape parameter: 1:yes, 0:no.  1: sphere->ellipse,  0: sphere->sphere   (ishape) 
0     initial grain shape parameter.  1: initial grain shape set, for each grain, 0: no such initial grain shape file (filename: shape)
 slip systems:
 tot.nr.syst.  tot.nr.tw.syst.  nr.families.tot.  nr.tw.fam.
12  0   1   0     : tot.nr.syst., tot.nr.tw.syst., nr.families.tot., nr.tw.fam.
12       : nr.syst.in.fam(i)  
0      : amount of shear in family (i) for twinning  
1  1.5  2  1.5   q1,q2,q3,q4: hardening param. 
12  1  1    total nr. of slips : initial reference strength [MPa]
1 1 1 0 -1 1
1 1 1 -1 0 1
1 1 1 1 -1 0
-1 1 1 0 -1 1
-1 1 1 1 0 1
-1 1 1 1 1 0
1 -1 1 0 1 1
1 -1 1 -1 0 1
1 -1 1 1 1 0
1 1 -1 0 1 1
1 1 -1 1 0 1
1 1 -1 1 -1 0
