#!/usr/bin/env python3
"""Stand-in for a phone or GSM modem on a serial port (a pseudo-terminal linked as LINK).

Echoes each command line as a modem does and answers the AT commands PELRILIO sends from its own
state, read from a scenario file:
  vendor NAME / model NAME / version TEXT / battery PERCENT / pin DIGITS (optional)
  operator MCCMNC
  cell SECONDS LAC_HEX CID_HEX RSSI(0-31, 99 unknown) REG(0 none, 1 home, 5 roaming)
The serving cell is the last `cell` line whose SECONDS have passed since the start.
Usage: phone.py LINK SCENARIO
"""
import os
import re
import select
import sys
import time

from serialpty import open_line


class Phone:
    def __init__(self, scenario):
        self.info = {}
        self.cells = []
        for line in open(scenario).read().splitlines():
            if not line.strip() or line.startswith('#'):
                continue
            key, _, value = line.partition(' ')
            if key == 'cell':
                self.cells.append(value.split())
            else:
                self.info[key] = value.strip()
        self.operator = self.info.get('operator', '26202')
        self.unlocked = 'pin' not in self.info
        self.manual = False
        self.start = time.time()

    def cell(self):
        due = [c for c in self.cells if float(c[0]) <= time.time() - self.start]
        seconds, lac, cid, rssi, reg = (due or self.cells)[-1]
        if not self.unlocked:
            reg = '0'
        elif self.manual:
            reg = '1'
        return lac, cid, rssi, reg

    def answer(self, command):
        """The lines a modem sends after echoing one AT command (without the final OK/ERROR)."""
        lac, cid, rssi, reg = self.cell()
        if reg in ('1', '5'):
            creg = '+CREG: 2,%s,"%s","%s"' % (reg, lac, cid)
        else:
            creg = '+CREG: 2,%s,"0000","0000"' % reg
        simple = {
            'CREG?': creg, 'CSQ': '+CSQ: %s,99' % rssi, 'CBC': '+CBC: 0,%s' % self.info.get('battery', '80'),
            'CGMI': self.info.get('vendor', ''), 'GMI': self.info.get('vendor', ''),
            'CGMM': self.info.get('model', ''), 'GMM': self.info.get('model', ''),
            'CGMR': self.info.get('version', ''), 'GMR': self.info.get('version', ''),
            'COPS?': '+COPS: %d,2,"%s"' % (1 if self.manual else 0, self.operator) if reg in ('1', '5') else '+COPS: 0',
            'CPIN?': '+CPIN: READY' if self.unlocked else '+CPIN: SIM PIN',
            'CIND?': '+CIND: 5,%d,1,0,0,0,0' % min(5, int(rssi) // 6 if rssi != '99' else 0),
        }
        lines = []
        for part in command[2:].split(';'):
            part = part.lstrip('+').strip()
            if part in simple:
                lines += [simple[part]] if simple[part] else []
            elif part.startswith('CPIN='):
                if part[5:].strip('"') != self.info.get('pin'):
                    return lines, 'ERROR'
                self.unlocked = True
            elif part.startswith('COPS=1,2,'):
                self.operator = part[9:].strip('"')
                self.manual = True
            elif not re.match(r'(CREG=\d|COPS=3,2|CNMI=.*|CSCB=.*)$', part) and part:
                return lines, 'ERROR'
        return lines, 'OK'


def main(link, scenario):
    phone = Phone(scenario)
    controller, _ = open_line(link)
    pending = b''
    while True:
        select.select([controller], [], [])
        pending += os.read(controller, 4096)
        while b'\r' in pending:
            line, _, pending = pending.partition(b'\r')
            command = line.decode('ascii', 'replace').strip()
            if not command.upper().startswith('AT'):
                continue
            lines, status = phone.answer(command)
            reply = command + '\r' + ''.join('\r\n%s\r\n' % l for l in lines) + '\r\n%s\r\n' % status
            os.write(controller, reply.encode())


if __name__ == '__main__':
    main(*sys.argv[1:3])
