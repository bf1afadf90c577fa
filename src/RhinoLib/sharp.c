#include "main.h"
#include "sharp.h"

/* Its own ADC reading against AVCC, so the module works without the ADC module and beside it. */
static unsigned int sharp_adc(unsigned char ch)
{
	ADMUX = (1 << REFS0) | (ch & 0x07);
	ADCSRA = (1 << ADEN) | (1 << ADPS2) | (1 << ADPS1) | (1 << ADPS0) | (1 << ADSC);
	while (ADCSRA & (1 << ADSC))
		;
	return ADC;
}

static unsigned int in_range(long cm, unsigned int low, unsigned int high)
{
	return (cm < low || cm > high) ? 0 : (unsigned int)cm;
}

unsigned int GETRANGE_GP2D120(unsigned char ch)
{
	int value = sharp_adc(ch);
	return value <= 5 ? 0 : in_range(2914L / (value + 5) - 1, 4, 30);
}

unsigned int GETRANGE_GP2D12(unsigned char ch)
{
	int value = sharp_adc(ch);
	return value <= 3 ? 0 : in_range(6787L / (value - 3) - 4, 10, 80);
}

unsigned int GETRANGE_GP2Y0A02YK0F(unsigned char ch)
{
	int value = sharp_adc(ch);
	return value <= 17 ? 0 : in_range(9462L / (value - 17), 20, 150);
}
