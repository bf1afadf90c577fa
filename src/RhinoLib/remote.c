#include "main.h"
#include <util/delay.h>
#include "remote.h"

#define RC5_LOW() (!(PIND & (1 << PD2)))

/* Waits up to 80 ms for a frame; returns its 6-bit command, plus 64 for the extended commands
   (second start bit 0), or 255 when nothing comes. */
unsigned char GETRC5(void)
{
	unsigned int waited = 0;
	unsigned int code = 0;
	unsigned char bit;

	DDRD &= ~(1 << PD2);
	PORTD |= (1 << PD2);
	while (!RC5_LOW()) {
		_delay_us(10);
		if (++waited >= 8000)
			return 255;
	}
	/* The fall is the middle of the first start bit; each bit is read in its second half. */
	_delay_us(444);
	code = 1;
	for (bit = 1; bit < 14; bit++) {
		_delay_us(1778);
		code = (code << 1) | (RC5_LOW() ? 1 : 0);
	}
	return (unsigned char)((code & 0x3F) | ((code & 0x1000) ? 0 : 0x40));
}
