#include "main.h"
#include <util/delay.h>
#include "ultrasonic.h"

/* Its own pin handling, so the module works without the IOA module and beside it. */
unsigned int GETRANGE(unsigned char trig_pin, unsigned char echo_pin)
{
	unsigned char trig = 1 << (trig_pin & 7), echo = 1 << (echo_pin & 7);
	unsigned int waited = 0, width = 0;

	DDRA |= trig;
	DDRA &= ~echo;
	PORTA |= trig;
	_delay_us(10);
	PORTA &= ~trig;
	while (!(PINA & echo)) {
		_delay_us(10);
		if (++waited > 3000)
			return 0;
	}
	/* The echo is high for 58 us a cm; past 30 ms nothing came back. */
	while (PINA & echo) {
		_delay_us(10);
		if (++width > 3000)
			return 0;
	}
	return (unsigned int)(width * 10UL / 58);
}
