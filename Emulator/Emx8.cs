/*
 * Holds the register and device state of a PDP-8 style machine, with routines to reset it, load
 * field registers, open and close backing files, and run the operate-instruction groups. CPU_Init
 * clears flags and interrupt state. OpenDevices opens C runtime streams that CloseDevices later
 * closes, so the two are meant to be called as a pair. group1, group2 and group3 decode an
 * instruction word against a 13-bit accumulator whose bit 0x1000 is the link and bits 0x0fff the
 * data.
 */
using System;
using System.IO;
using System.Runtime.InteropServices;

namespace Emulator {
    public class Emx8 {

//pdp8 emulator

        int cinf,coutf,pinf,poutf,rinbf;
        int ttyinten1,doutf,dout,ttyinten2;

        int ibus,intinh,intf,ilag;

        byte ibf, pbf, abf;

        byte ring;
        int rngi, rngo, pbp;

        //dec rk8 data
        int dskrg, dskmem, dskad, dskfl, tm, hl, dskema, rfdn;

        //extended memory register
        int ifr,ifl,dfr,dfl, svr, uflag, usint;
        int phcell;

        int rkwc, rkdn, rkca, rkcmd;    //RK05 registers
        int rxrg, rxad, rxtr, rxdn, rxctr, rxp;    //RX8E registers
        short[] rxbf = new short[256];
        int rkda; //keep track of current track (RK05)

        int vcix, vciy, vcflg;     //endpoint vcles

        int clken, clkfl, clkcnt;

        int txinf,txoutf,txmode,txblk,txcnt;

        //disk i/o handles
        unsafe _iobuf* rf08,df32,rk05,ptr,ptp,rx50a,rx50b,rx50,tx;

        public int Pmask, dinf, Plen, dtyp, ExtTrm;

        public void CPU_Init(short[] mem) {

            dout=doutf=0;
            dinf=ilag=0;
            poutf=pinf=0;
            coutf=cinf=0;
            intinh=intf=ibus=0;

            clkcnt=clkfl=clken=0;
            usint=0;

            rkca=rkdn=rkda=rkcmd=0;

            phcell=0;
            rfdn=dskema=dskfl=dskrg=0;

            rxtr=rxad=rxrg=0;

            txmode=txoutf=txinf=0;

            rxdn=1;
            ttyinten2=ttyinten1=-1;
            vcflg=vciy=vcix=0;

            // Of svr, only bit 0x40 survives a reset; all other bits are cleared.
            svr=svr&0x40;
            rngo = rngi = 0;
        }

        public void XmInit(ref int freg){

            // ifr keeps freg bits 0x38 in place, and dfr moves bits 0-2 into that same position;
            // the shifted copies move them 9 bits further. For example, freg=0x0A gives ifr=0x08,
            // ifl=0x1000, dfr=0x10, dfl=0x2000.
            ifr=freg&0x38;                    //extended memory
            ifl=ifr<<9;
            dfr=(freg&7)<<3;
            dfl=dfr<<9;
        }

        public void XtInit() {    // Extended timesharing
            uflag=usint=svr=0;
        }

        // The names are ANSI strings that are valid only during this call.
        public unsafe void OpenDevices(IntPtr df, IntPtr rk, IntPtr rdr, IntPtr pnch, ref int msk) {

            df32=CRuntime.fopen(df,"r+b");
            rk05=CRuntime.fopen(rk,"r+b");

            // Bit 0x01 of msk selects the reader and bit 0x02 selects the punch.
            if ((msk & 0x01) != 0) ptr=CRuntime.fopen(rdr,"rb");

            if ((msk & 0x02) != 0) {
                ptp=CRuntime.fopen(pnch,"ab");
                // The punch is opened for append, so Plen records how many bytes the file already
                // holds.
                if (ptp != null) Plen=(int)new FileInfo(Marshal.PtrToStringAnsi(pnch)).Length;
            }
        }

        public unsafe void CloseDevices(ref int msk) {

            if (df32 != null)
                CRuntime.fclose(df32);

            if (rk05 != null)
                CRuntime.fclose(rk05);

            if (ptp != null && (msk & 0x02) != 0) CRuntime.fclose(ptp);

            if (ptr != null && (msk & 0x01) != 0) CRuntime.fclose(ptr);

            CRuntime.fclose(rx50a);
            CRuntime.fclose(rx50b);
            CRuntime.fclose(tx);
        }

        unsafe void group3(int *acc, int *mmq, int xmd) {

            // Bit 0x80 clears the accumulator, keeping the link, before any swap or MQ transfer
            // below sees it.
            if ((xmd&0x0080)!=0)
                *acc=*acc&0x1000;

            switch (xmd) {
                // These two words swap AC and MQ, with the link preserved, and return at once so
                // the later bit tests are not applied.
                case 0xf51:
                case 0xfd1: {                   // swap acc-mmq
                    int t=*acc;
                    *acc=(t&0x1000)|*mmq;
                    *mmq=(t&0x0fff);
                    return;
                }
            }

            // Bit 0x10 moves AC into MQ and leaves only the link in AC; bit 0x40 then ORs MQ back
            // into AC.
            if ((xmd&0x0010)!=0) {
                *mmq=*acc&0x0fff;
                *acc=*acc&0x1000;
            }

            if ((xmd&0x0040)!=0) *acc=*acc|*mmq;
        }

        int group2(int acc, int xpc, int xmd) {
            int t=0;

            // t gathers the machine conditions at the same bit positions the instruction uses to
            // select them: 0x40 for negative, 0x20 for zero and 0x10 for link set.
            if ((acc&0x0800)!=0) t=0x40;
            if ((acc&0x0fff)==0) t=t|0x20;
            if ((acc&0x1000)!=0) t=t|0x10;

            // With no condition selected, t becomes 0, so the reversed form (bit 0x08) always
            // skips and the plain form never does.
            if ((xmd&0x070)==0) t=0;
            if ((xmd&0x008)!=0) {
                // Reversed sense skips only when every selected condition is false. For example,
                // with 0x28 and a nonzero AC, t lacks 0x20, so the result is xpc+1.
                if ((~t&xmd)==xmd) {
                    return(xpc+1);
                }
            }
            else if ((t&xmd)!=0) {
                return(xpc+1);
            }
            return(xpc);
        }

        int group1(int acc, int md) {

            if ((md&0x0080)!=0)
                acc=acc&0x1000;

            if ((md&0x0040)!=0)
                acc=acc&0x0fff;

            if ((md&0x0020)!=0)
                acc=acc^0x0fff;

            if ((md&0x0010)!=0)
                acc=acc^0x1000;

            if ((md&0x0001)!=0)
                acc=acc+1;

            acc=acc&0x1fff;

            switch (md&0x000e) {

                case 0x02: {
                    // Swaps the two 6-bit halves of AC, with the link unchanged.
                    int t=((acc>>6)&0x3f)|((acc<<6)&0x0fff);
                    if ((acc&0x1000)!=0) t=t|0x1000;
                    acc=t;
                    break;
                }

                case 0x06: {
                    // Left rotates go through 13 bits: a bit pushed into 0x2000 wraps to bit 0.
                    acc=acc*2;
                    if ((acc&0x2000)!=0) acc=acc+1;
                    acc=acc*2;
                    if ((acc&0x2000)!=0) {
                        acc=acc+1;
                    }
                    break;
                }

                case 0x04: {
                    acc=acc*2;
                    if ((acc&0x2000)!=0) {
                        acc=acc+1;
                    }
                    break;
                }

                case 0x0a: {
                    // Right rotates copy bit 0 into 0x2000 before shifting, so it lands in the
                    // link. For example, 0x0001 becomes 0x1000.
                    if ((acc&1)!=0) acc=acc|0x2000;
                    acc=acc>>1;
                    if ((acc&1)!=0)
                        acc=acc|0x2000;
                    acc=acc>>1;
                    break;
                }

                case 0x08: {
                    if ((acc&1)!=0)
                        acc=acc|0x2000;
                    acc=acc>>1;
                    break;
                }
            }
            // Masking drops the 0x2000 carry position left by the rotates.
            return(acc&0x1fff);
        }

    }

}
